Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Jobs 5/16 (A130, the document made from the receipt; A131's deferred invoice), 17 (a document sent again to the
''' tax agency's service from A214) and 19 (A213, the merchants), each opened by its route as the
''' program opens it, against stubs/SqlServerStandIn on a data folder of the test's own.
''' </summary>
Public Class Docs4Tests
    Inherits Banco

    ''' <summary>Puts back the settings of the electronic documents these tests change.</summary>
    Public Overrides Sub Dispose()
        Libreria_Impostazioni._VG_ADE_serviceEnabled = False
        Libreria_Impostazioni._VG_ADE_serviceType = 0
        Libreria_Impostazioni._VG_ADE_generaFisicamenteFileXML = True
        Libreria_Impostazioni._VG_ADE_generaFisicamenteFilePDF = True
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Job 19's screen (A213) as the start leaves it (mainModule.AvvioApplicazione loads the merchants
    ''' and the fields' patterns): merchant E01 chosen and the fields a save needs filled, then
    ''' <paramref name="prova"/> changes and saves it, and the screen is closed. Returns the messages shown.
    ''' </summary>
    Private Function SalvaEsercente(prova As Action(Of A213_Esercente)) As List(Of String)
        AvviaServer("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                    "SP_ESERCENTE_SALVADATI", "{""output"":{""@RESULT"":1,""@DEFAULT_FORZATO"":false}}")
        Using esercenti As New listOfEsercenti()
            Libreria_Impostazioni._VG_Esercenti_LISTA = esercenti._lista_
            esercenti.LoadDizionarioREGEX()
        End Using
        Return Esegui(
            Sub()
                Using a213 As New A213_Esercente(Nothing, Nothing, 0, 0, False)
                    a213.Visible = True
                    Application.DoEvents()
                    a213._cmbListaEsercenti.SelectedIndex = 1
                    a213.DA_txtIndirizzo.Text = "VIA ROMA"
                    a213.DA_txtComune.Text = "MILANO"
                    a213.DA_txtProv.Text = "MI"
                    a213.DA_txtCap.Text = "20100"
                    a213.FE_txtIdPaese.Text = "IT"
                    a213.FE_txtCodice.Text = "01234567890"
                    a213.FE_pathDocumento.Text = _dati
                    a213._txtCodiceGenNomeFileXml.Text = "A01"
                    prova(a213)
                    a213._bnEsci.PerformClick()
                End Using
            End Sub)
    End Function

    ''' <summary>
    ''' Job 19, merchants (A213, X03 then G08): the merchant chosen in the list fills the screen; with
    ''' its name emptied the save is refused with the missing field named, and with a new address it
    ''' is saved under its own code, as the default, with the address typed.
    ''' </summary>
    <Fact>
    Public Sub Esercenti_ModificaSalvataDelloStessoCodice()
        Dim messaggi As List(Of String) = SalvaEsercente(
            Sub(a213)
                Dim nome As String = a213.DA_txtDenominazione.Text
                a213.DA_txtDenominazione.Text = ""
                a213._bnSalva.PerformClick()
                a213.DA_txtDenominazione.Text = nome
                a213._bnSalva.PerformClick()
            End Sub)
        Assert.Equal({"Campi Obbligatori mancanti o non Corretti: " & vbNewLine & "Area Dati Anagrafici: Denominazione Mancante o errata",
                      "Si desidera utilizzare questo Esercente come Default per la generazione dei Documenti per tutte le postazioni?"}, messaggi.ToArray())
        Dim salvataggio As String = Chiamate("SP_ESERCENTE_SALVADATI").Single()
        Assert.Contains("""name"":""@CODE"",""type"":""nchar(16)"",""out"":false,""value"":""E01", salvataggio)
        Assert.Contains("""name"":""@DEFAULT"",""type"":""bit"",""out"":false,""value"":true", salvataggio)
        Assert.Contains("""name"":""@DA_DENOMINAZIONE"",""type"":""nvarchar(80)"",""out"":false,""value"":""BAR CENTRALE SRL""", salvataggio)
        Assert.Contains("""name"":""@DA_INDIRIZZO"",""type"":""nvarchar(60)"",""out"":false,""value"":""VIA ROMA""", salvataggio)
        Assert.Contains("""name"":""@DA_CAP"",""type"":""nchar(5)"",""out"":false,""value"":""20100""", salvataggio)
    End Sub

    ''' <summary>
    ''' Job 19, merchants (A213): a merchant without certified mail is saved with its port field
    ''' left empty, the port going out as 0.
    ''' </summary>
    <Fact>
    Public Sub Esercenti_SenzaPec_SalvatoConLaPortaVuota()
        Dim messaggi As List(Of String) = SalvaEsercente(
            Sub(a213)
                a213.PECenabled.Checked = False
                a213.PEC_porta.Text = ""
                a213._bnSalva.PerformClick()
            End Sub)
        Assert.Equal({"Si desidera utilizzare questo Esercente come Default per la generazione dei Documenti per tutte le postazioni?"}, messaggi.ToArray())
        Assert.Equal("0", Valore(Chiamate("SP_ESERCENTE_SALVADATI").Single(), "@PEC_PORTA"))
    End Sub

    ''' <summary>
    ''' Job 19, merchants (A213): a phone number longer than its format allows (12 characters) is
    ''' refused with the field named, and the merchant is not saved.
    ''' </summary>
    <Fact>
    Public Sub Esercenti_TelefonoErrato_NonSalvato()
        Dim messaggi As List(Of String) = SalvaEsercente(
            Sub(a213)
                a213.DA_telefono.Text = "+39 02 1234 5678"
                a213._bnSalva.PerformClick()
            End Sub)
        Assert.Equal({"Campi Obbligatori mancanti o non Corretti: " & vbNewLine & "Area Contatti Anagrafici errata : Tel"}, messaggi.ToArray())
        Assert.Empty(Chiamate("SP_ESERCENTE_SALVADATI"))
    End Sub

    ''' <summary>
    ''' Job 17, the tax agency's panel (A214, X04 then H10) with the sending service in its hosting
    ''' mode: the program does not reach the agency itself, the service sends what the database
    ''' marks. A document's row clicked and regenerated "for sending again" is rebuilt from its
    ''' stored XML with the customer's present data, written back on its row with the sends
    ''' cleared for the hosting service, and written to the folder chosen. With no row clicked
    ''' the program asks for one first.
    ''' </summary>
    <Fact>
    Public Sub AdEPannello_Hosting_DocumentoPreparatoPerIlReinvio()
        Dim vecchio As String = "<?xml version=""1.0""?><p:FatturaElettronica versione=""FPR12"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"">" &
            "<FatturaElettronicaHeader><CessionarioCommittente><DatiAnagrafici><Anagrafica><Denominazione>ROSSI SPA</Denominazione></Anagrafica></DatiAnagrafici></CessionarioCommittente></FatturaElettronicaHeader>" &
            "<FatturaElettronicaBody><DatiGenerali><DatiGeneraliDocumento><TipoDocumento>TD01</TipoDocumento><Divisa>EUR</Divisa><Data>2024-05-31</Data><Numero>15/A</Numero>" &
            "<ImportoTotaleDocumento>24.40</ImportoTotaleDocumento></DatiGeneraliDocumento></DatiGenerali></FatturaElettronicaBody></p:FatturaElettronica>"
        AvviaServer("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                    "SP_ADE_STORICO_SELECT", Tabella("ESITO|BLOCCATO:bit|NUMERO|DATA_DOCUMENTO:datetime|TOTALE:decimal(10,2)|TIPO_DOCUMENTO|TRASMISSIONE|CLIENTE|ESERCENTE|NOMEFILE|DATA_CREAZIONE:datetime|INVIATO:bit|TIPO_INVIO|DATA_INVIO:datetime|INVIATO_BCC:bit|ELIMINAZIONE_MANUALE:bit|DATA_ELIMINAZIONE:datetime|UNIVOCO",
                                                     """SCARTATO"",false,""15/A"",""2024-05-31 00:00:00"",24.40,""TD01"",""FPR12"",""ROSSI SPA"",""BAR CENTRALE SRL"",""IT01234567890_00042.xml"",""2024-05-31 18:30:00"",true,""HO"",""2024-05-31 19:00:00"",false,false,null,""UNI0000000000001"""),
                    "SP_ADE_SELECT_INFO_FILE_BY_UNIVOCO", Tabella("CODCLIENTE|CODESERCENTE|PROGRESSIVO_INVIO|DOC_XML|UNIVOCO|NOMEFILE|ELIMINAZIONE_MANUALE:bit",
                                                                  """CLI001"",""E01             "",""00042"",""" & vecchio.Replace("""", "\""") & """,""UNI0000000000001"",""IT01234567890_00042.xml"",false"),
                    "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("ROSSI E FIGLI SPA", "09876543210"),
                    "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                    "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""20100""}}",
                    "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}")
        ' what the start loads: the merchants and the settings of the sending service (hosting)
        Using esercenti As New listOfEsercenti()
            Libreria_Impostazioni._VG_Esercenti_LISTA = esercenti._lista_
            esercenti.LoadDizionarioREGEX()
        End Using
        Libreria_Impostazioni._VG_ADE_serviceEnabled = True
        Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Hosting
        Libreria_Impostazioni._VG_ADE_generaFisicamenteFileXML = True
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a214 As New A214_AdE_Pannello(Nothing, Nothing, 0, 0, False)
                    a214.Show()
                    ' the panel clears the selection once, 100 ms after it opens: the user clicks after that
                    Dim aperto As Date = Now.AddMilliseconds(500)
                    Do While Now < aperto
                        Application.DoEvents()
                    Loop
                    a214.FE_pathDocumento.Text = _dati
                    a214._bnGeneraXML.PerformClick()
                    Dim griglia As DataGridView = a214._dgv_righe
                    griglia.CurrentCell = griglia("NUMERO", 0)
                    Chiama(a214, "_dgv_righe_CellMouseUp", griglia, New DataGridViewCellMouseEventArgs(griglia.Columns("NUMERO").Index, 0, 3, 3, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                    a214._bnGeneraXML.PerformClick()
                    a214._bnEsci.PerformClick()
                End Using
            End Sub)
        Assert.Equal({"Selezionare un documento da Rigenerare", "Si desidera Rigenerare di nuovo il File XML per il documento?",
                      "Preparare il documento per il reinvio con il Servizio BELNEZACloud?",
                      "Verrà rigenerato il documento selezionato, sovrascrivendo eventuali file XML già presenti,CONTINUARE?", "File Rigenerato con successo"}, messaggi.ToArray())
        Assert.Contains("""value"":""UNI0000000000001", Chiamate("SP_ADE_SELECT_INFO_FILE_BY_UNIVOCO").Single())
        Dim salvato As String = Chiamate("SP_ADE_UPDATE_INFO_FILE_BY_UNIVOCO").Single()
        Assert.Contains("""name"":""@azzeraInvii"",""type"":""bit"",""out"":false,""value"":true", salvato)
        Assert.Contains("""name"":""@serviceType"",""type"":""tinyint"",""out"":false,""value"":2", salvato)
        Assert.Contains("""name"":""@nomeFile"",""type"":""nvarchar(100)"",""out"":false,""value"":""IT01234567890_00042.xml""", salvato)
        Dim xml As String = File.ReadAllText(Path.Combine(_dati, "IT01234567890_00042.xml"))
        Assert.Contains("<Denominazione>ROSSI E FIGLI SPA</Denominazione>", xml)
        Assert.Contains("<IdCodice>09876543210</IdCodice>", xml)
        Assert.Contains("<ProgressivoInvio>00042</ProgressivoInvio>", xml)
        Assert.Contains("<Numero>15/A</Numero>", xml)
        Assert.Contains("ROSSI E FIGLI SPA", salvato)
    End Sub

    ''' <summary>
    ''' Jobs 5 and 16, the document made from the receipt in the running program: the main window's
    ''' receipt holds the bill of customer CLI001, and its close (A012_Scontrino.GENERA_DOCUMENTO)
    ''' opens A130: the invoice chosen, its number already in use is refused; once free, the invoice
    ''' is registered in one transaction with its payment for the bill's account, its electronic
    ''' file saved, confirmed and written to the merchant's folder, and the bill closes with the
    ''' document made (its code, and the bill's payment code for the customer's cash payment).
    ''' </summary>
    <Fact>
    Public Sub DocumentoDalConto_FatturaElettronicaRegistrata()
        Installa()
        ' the bill of customer CLI001: 2 x 12.20 of coffee beans
        ScriviRisposte("SP_LEGGI_CONTO", "{""results"":[{""columns"":[""ID:bigint"",""CODARTICOLO:nchar(16)"",""GIACENZA:nvarchar(100)"",""DESCRIZIONE:nvarchar(1000)"",""CONFEZIONE:bit"",""QUANTITA:decimal(18,9)"",""EURO:decimal(18,9)"",""VAR:decimal(18,9)"",""ISRALRETOR:bit"",""C9:int"",""C10:int"",""C11:int""," &
                        """IDRIGA:bigint"",""CODLISTINO:nchar(2)"",""ESAUSTIVITA:bit"",""EROGATI:decimal(18,9)"",""C16:int"",""C17:int"",""C18:int""],""rows"":[[1,""A001"",""10"",""1" & "CAFFE IN GRANI".PadLeft(34, "0"c) & """,false,2,12.20,0,false,null,null,null,1,""L1"",false,0,null,null,null]]}]," &
                       """output"":{""@acconto"":0,""@codCliente"":""CLI001"",""@nomeAcconto"":""""}}",
                       "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}",
                       "SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}")
        Stampante()
        ScriviRisposte("SP_ESERCENTE_CARICADATI", EsercenteConSede(),
                    "SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""CON""}}",
                    "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("ROSSI E FIGLI SPA", "09876543210"),
                    "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                    "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""20100""}}",
                    "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                    "SP_ALIQUOTE_SELECT", Tabella("CODICE:int|DENOMINAZIONE", "26,""22%""", "27,""10%"""),
                    "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                    "SP_ADE_CHECK_CLIENTE", "{""output"":{""@result"":true}}",
                    "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_CONTO", "{""results"":[{""columns"":[""ALIQUOTAIVA"",""NATURA_IVA"",""IMPONIBILEIMPORTO"",""IMPOSTA"",""ARROTONDAMENTO"",""ESIGIBILITA"",""RIF_NORMATIVO""]," &
                        """rows"":[[""22.00"","""",""20.00"",""4.40"",""0.00"",""I"",""""]]}],""output"":{""@importoTotaleDocumento"":""24.40"",""@arrotondamento"":""0.00"",""@errCode"":0,""@importoTotalePagamento"":""24.40""}}",
                    "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_CONTO", Tabella("NUMEROLINEA|DESCRIZIONE|QUANTITA|PREZZOUNITARIO|VALSCMAG|PREZZOTOTALE|ALIQIVA|NATURA_IVA", """1"",""CAFFE IN GRANI"",""2.00"",""10.00000000"","""",""20.00000000"",""22.00"","""""),
                    "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", "{""output"":{""@esito"":false}}",
                    "SP_SELECT_PROGID_FATTURE_EMESSE", "{""output"":{""@progid"":88}}",
                    "SP_INSERT_FATTURE_EMESSE", "{""rowsAffected"":1,""output"":{""@code"":""DOC0000000000088""}}",
                    "SP_ADE_AUTOINCID_PROG_INVIO", "{""output"":{""@PROGINVIO"":""00043""}}",
                    "SP_ADE_INSERT_INFO_FILE", "{""output"":{""@univoco"":""UNI0000000000009""}}",
                    "SP_ADE_CONFERMA_INFO_FILE", "{""output"":{""@errCode"":1}}",
                    "SP_ADE_RETURN_CODE_PAGAMENTO_BELNEZA", "{""output"":{""@result"":""CON""}}")
        Dim avvisi As Integer
        Dim messaggi As List(Of String) = Programma(
            Function(principale, n)
                avvisi = _messaggi.Count
                Libreria_Impostazioni._VG_ADE_generaFisicamenteFilePDF = False
                principale.A012_Scontrino1.CaricaDatiContoAttivo(1)
                principale.A012_Scontrino1._btnChiudiConto_Click(Nothing, Nothing)
                Return False
            End Function,
            Sub(f)
                Dim a130 As A130_Documentistica = TryCast(f, A130_Documentistica)
                If a130 Is Nothing Then Exit Sub
                a130._rbFattura.PerformClick()
                a130._bnRegistra.PerformClick()
                ScriviRisposte("SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", "{""output"":{""@esito"":true}}")
                a130._bnRegistra.PerformClick()
            End Sub)
        Assert.Equal({"Numero Documento già Presente.", "Fattura Elettronica generata correttamente," & vbCrLf & "il file XML sarà inviato come pianificato."}, messaggi.Skip(avvisi).ToArray())
        ' the bill closed with the document made, the customer's and the bill's payment
        Dim chiusura As String = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single()
        Assert.Equal("DOC0000000000088", Valore(chiusura, "@codDocumento").Trim(""""c, " "c))
        Assert.Equal("CON", Valore(chiusura, "@codPagamento").Trim(""""c, " "c))
        Assert.Equal("CLI001", Valore(chiusura, "@codCliente").Trim(""""c, " "c))
        Assert.Contains("""name"":""@adeCode"",""type"":""nchar(4)"",""out"":false,""value"":""MP01""", Chiamate("SP_ADE_RETURN_CODE_PAGAMENTO_BELNEZA").Single())
        Dim inserimento As String = Chiamate("SP_INSERT_FATTURE_EMESSE").Single()
        Assert.Contains("""name"":""@numero"",""type"":""int"",""out"":false,""value"":8", inserimento)
        Assert.Contains("""name"":""@progid"",""type"":""int"",""out"":false,""value"":88", inserimento)
        Assert.Contains("""name"":""@codEsercente"",""type"":""nchar(16)"",""out"":false,""value"":""E01", inserimento)
        Assert.Contains("""value"":""DOC0000000000088", Chiamate("SP_NEW_DOCUMENTI_INSERT_PAGAMENTO").Single())
        Assert.Contains("""value"":""DOC0000000000088", Chiamate("SP_ADE_INSERT_INFO_FILE").Single())
        Assert.Contains("""value"":""UNI0000000000009", Chiamate("SP_ADE_CONFERMA_INFO_FILE").Single())
        Dim xml As String = File.ReadAllText(Path.Combine(_dati, "IT01234567890_00043.xml"))
        Assert.Contains("<Denominazione>ROSSI E FIGLI SPA</Denominazione>", xml)
        Assert.Contains("<Numero>/A8</Numero>", xml)
        Assert.Contains("<ImportoTotaleDocumento>24.40</ImportoTotaleDocumento>", xml)
    End Sub

    ''' <summary>
    ''' Jobs 5 and 16, the document made from the receipt: when the invoice's payment cannot be
    ''' recorded, the invoice's transaction is rolled back, not committed, and the bill is not
    ''' closed with a document code.
    ''' </summary>
    <Fact>
    Public Sub DocumentoDalConto_PagamentoNonRegistrato_FatturaAnnullata()
        Installa()
        ScriviRisposte("SP_LEGGI_CONTO", "{""results"":[{""columns"":[""ID:bigint"",""CODARTICOLO:nchar(16)"",""GIACENZA:nvarchar(100)"",""DESCRIZIONE:nvarchar(1000)"",""CONFEZIONE:bit"",""QUANTITA:decimal(18,9)"",""EURO:decimal(18,9)"",""VAR:decimal(18,9)"",""ISRALRETOR:bit"",""C9:int"",""C10:int"",""C11:int""," &
                        """IDRIGA:bigint"",""CODLISTINO:nchar(2)"",""ESAUSTIVITA:bit"",""EROGATI:decimal(18,9)"",""C16:int"",""C17:int"",""C18:int""],""rows"":[[1,""A001"",""10"",""1" & "CAFFE IN GRANI".PadLeft(34, "0"c) & """,false,2,12.20,0,false,null,null,null,1,""L1"",false,0,null,null,null]]}]," &
                       """output"":{""@acconto"":0,""@codCliente"":""CLI001"",""@nomeAcconto"":""""}}",
                       "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}",
                       "SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}")
        Stampante()
        ScriviRisposte("SP_ESERCENTE_CARICADATI", EsercenteConSede(),
                    "SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""CON""}}",
                    "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("ROSSI E FIGLI SPA", "09876543210"),
                    "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                    "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""20100""}}",
                    "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                    "SP_ALIQUOTE_SELECT", Tabella("CODICE:int|DENOMINAZIONE", "26,""22%""", "27,""10%"""),
                    "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                    "SP_ADE_CHECK_CLIENTE", "{""output"":{""@result"":true}}",
                    "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_CONTO", "{""results"":[{""columns"":[""ALIQUOTAIVA"",""NATURA_IVA"",""IMPONIBILEIMPORTO"",""IMPOSTA"",""ARROTONDAMENTO"",""ESIGIBILITA"",""RIF_NORMATIVO""]," &
                        """rows"":[[""22.00"","""",""20.00"",""4.40"",""0.00"",""I"",""""]]}],""output"":{""@importoTotaleDocumento"":""24.40"",""@arrotondamento"":""0.00"",""@errCode"":0,""@importoTotalePagamento"":""24.40""}}",
                    "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_CONTO", Tabella("NUMEROLINEA|DESCRIZIONE|QUANTITA|PREZZOUNITARIO|VALSCMAG|PREZZOTOTALE|ALIQIVA|NATURA_IVA", """1"",""CAFFE IN GRANI"",""2.00"",""10.00000000"","""",""20.00000000"",""22.00"","""""),
                    "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", "{""output"":{""@esito"":true}}",
                    "SP_SELECT_PROGID_FATTURE_EMESSE", "{""output"":{""@progid"":88}}",
                    "SP_INSERT_FATTURE_EMESSE", "{""rowsAffected"":1,""output"":{""@code"":""DOC0000000000088""}}",
                    "SP_NEW_DOCUMENTI_INSERT_PAGAMENTO", "{""error"":""pagamento non registrato""}")
        Programma(
            Function(principale, n)
                Libreria_Impostazioni._VG_ADE_generaFisicamenteFilePDF = False
                principale.A012_Scontrino1.CaricaDatiContoAttivo(1)
                principale.A012_Scontrino1._btnChiudiConto_Click(Nothing, Nothing)
                Return False
            End Function,
            Sub(f)
                Dim a130 As A130_Documentistica = TryCast(f, A130_Documentistica)
                If a130 Is Nothing Then Exit Sub
                a130._rbFattura.PerformClick()
                a130._bnRegistra.PerformClick()
                If a130.Visible Then a130.Close()
            End Sub)
        Dim fattura As String = Chiamate("SP_INSERT_FATTURE_EMESSE").Single()
        Dim transazione As String = TransazioneDi(fattura)
        Assert.Contains(transazione & ",", Chiamate("SP_NEW_DOCUMENTI_INSERT_PAGAMENTO").Single())
        Assert.Contains(Chiamate("rollback"), Function(c) c.Contains(transazione & "}"))
        Assert.DoesNotContain(Chiamate("commit"), Function(c) c.Contains(transazione & "}"))
        Assert.Empty(Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO"))
    End Sub

    ''' <summary>
    ''' Job 16, deferred invoicing (A131): when the invoice's insert records no row, the invoice's
    ''' transaction is rolled back: no delivery note is marked with a document code and the
    ''' electronic file is not confirmed for sending.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneDifferita_FatturaNonInserita_Annullata()
        Installa()
        AvviaServer(RisposteFatturaDifferita("SP_INSERT_FATTURE_EMESSE", "{""rowsAffected"":0}"))
        ProgrammaSulPercorso(Of A131_FatturazioneDifferita)(A010_Principale.StatiPanDin.DOCUMENTI, "H03", {
            Sub(a131)
                ClicCella(a131._dgv_Clienti, 0, a131._dgv_Clienti.Columns("DENOMINAZIONE").Index)
                a131._bnRegistra.PerformClick()
            End Sub})
        Dim fattura As String = Chiamate("SP_INSERT_FATTURE_EMESSE").Single()
        Dim transazione As String = TransazioneDi(fattura)
        Assert.Contains(Chiamate("rollback"), Function(c) c.Contains(transazione & "}"))
        Assert.DoesNotContain(Chiamate("commit"), Function(c) c.Contains(transazione & "}"))
        Assert.Empty(Chiamate("SP_UPDATE_DDT_EMESSI_FROM_CODFATTURA"))
        Assert.Empty(Chiamate("SP_ADE_CONFERMA_INFO_FILE"))
    End Sub

    ''' <summary>
    ''' Jobs 5 and 16, the document made from the receipt (A130): when the reasons cannot be read
    ''' from the database, opening the reasons' drop-down shows the error once and leaves the list
    ''' with its blank entry; the screen goes on.
    ''' </summary>
    <Fact>
    Public Sub DocumentoDalConto_CausaliNonLette_ErroreMostrato()
        AvviaServer("SP_CAUSALI_ON_DEMAND_SELECT", "{""error"":""causali non lette""}")
        Dim voci As Integer = -1
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a130 As New A130_Documentistica(Nothing, Nothing, 0, 0, True)
                    Evento(a130._cmbCausali, "OnDropDown", EventArgs.Empty)
                    voci = a130._cmbCausali.Items.Count
                End Using
            End Sub)
        Assert.Single(messaggi)
        Assert.Contains("causali non lette", messaggi(0))
        Assert.Equal(1, voci)
        Assert.Single(Chiamate("SP_CAUSALI_ON_DEMAND_SELECT"))
    End Sub

    ''' <summary>
    ''' The answers for invoicing the delivery note of the customer CLI001 (ClienteConDdt) from A131 for
    ''' the merchant E01 with its seat, up to the invoice's insert; 'ultime' adds the insert's answer and any after it.
    ''' </summary>
    Private Function RisposteFatturaDifferita(ByVal ParamArray ultime As String()) As String()
        Return ClienteConDdt.Concat({"SP_ESERCENTE_CARICADATI", EsercenteConSede(),
                                     "SP_ALIQUOTE_SELECT", Tabella("CODICE:int|DENOMINAZIONE", "26,""22%"""),
                                     "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                                     "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FT_DIFFERITE_FROM_STORICO", Tabella("NUMEROLINEA|DESCRIZIONE|QUANTITA|PREZZOUNITARIO|VALSCMAG|PREZZOTOTALE|ALIQIVA|NATURA_IVA|NUMERODDT|DATADDT",
                                         """1"",""CAFFE IN GRANI"",""2.00"",""10.00000000"","""",""20.00000000"",""22.00"","""",""12"",""2026-12-02"""),
                                     "SP_ADE_AUTOINCID_PROG_INVIO", "{""output"":{""@PROGINVIO"":""00043""}}",
                                     "SP_ADE_INSERT_INFO_FILE", "{""output"":{""@univoco"":""UNI0000000000009""}}",
                                     "SP_ADE_CONFERMA_INFO_FILE", "{""output"":{""@errCode"":1}}",
                                     "SP_ADE_CHECK_CLIENTE", "{""output"":{""@result"":true}}",
                                     "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", "{""output"":{""@esito"":true}}",
                                     "SP_SELECT_PROGID_FATTURE_EMESSE", "{""output"":{""@progid"":88}}"}).Concat(ultime).ToArray()
    End Function

    ''' <summary>The default merchant E01 (SweepdocTests) with its seat in Rome, its electronic files written to the data folder.</summary>
    Private Function EsercenteConSede() As String
        Dim esercente As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(SweepdocTests.Esercente("E01"))
        Dim colonne As List(Of String) = esercente("results")(0)("columns").Select(Function(c) CStr(c)).ToList()
        esercente("results")(0)("rows")(0)(colonne.IndexOf("FE_PATH_XML_FILE")) = _dati & Path.DirectorySeparatorChar
        esercente("results")(0)("rows")(0)(colonne.IndexOf("DA_INDIRIZZO")) = "VIA ROMA"
        esercente("results")(0)("rows")(0)(colonne.IndexOf("DA_COMUNE")) = "ROMA"
        esercente("results")(0)("rows")(0)(colonne.IndexOf("DA_CAP")) = "00100"
        esercente("results")(0)("rows")(0)(colonne.IndexOf("DA_PROV")) = "RM"
        Return esercente.ToString()
    End Function

    ''' <summary>A131's answers: a customer with delivery note 12 in the period, its data and the note's VAT summary and total (24,40).</summary>
    Friend Shared ReadOnly ClienteConDdt As String() = {
        "SP_NEW_FT_DIFFERITA_SELECT_CLIENTI", Tabella("FATTAUTOMATICA:bit|DENOMINAZIONE|PIVA|COMUNE|CFISC|DOCESCLUSI:int|CODCLIENTE", "false,""ROSSI E FIGLI SPA"",""09876543210"",""MILANO"","""",0,""CLI001"""),
        "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("ROSSI E FIGLI SPA", "09876543210"),
        "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
        "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""20100""}}",
        "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
        "SP_NEW_FT_DIFFERITA_SELECT_DOC_FOR_CLIENTE", Tabella("NUMERO|DATA|ESCLUSO:bit|CODICE", """12"",""02/12/2026"",false,""DDT0000000000012"""),
        "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FT_DIFFERITE_FROM_STORICO", Tabella("ALIQUOTAIVA|NATURA_IVA|IMPONIBILEIMPORTO|IMPOSTA|ARROTONDAMENTO|ESIGIBILITA|RIF_NORMATIVO", """22.00"","""",""20.00"",""4.40"",""0.00"",""I"",""""").TrimEnd("}"c) &
            ",""output"":{""@importoTotaleDocumento"":""24.40"",""@arrotondamento"":""0.00"",""@errCode"":0,""@importoTotalePagamento"":""24.40""}}"}

    ''' <summary>
    ''' Job 16, deferred invoicing (A131, X04 then H03): the customer with delivery notes in the
    ''' period, clicked in its list with the mouse, is read by its code and shows its delivery note
    ''' with the total; 'Registra' makes the invoice of that note for the customer.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneDifferita_FatturaDelDdtDelCliente()
        Installa()
        AvviaServer(RisposteFatturaDifferita("SP_INSERT_FATTURE_EMESSE", "{""rowsAffected"":1,""output"":{""@code"":""DOC0000000000088""}}"))
        Dim ddt As String = Nothing, totale As String = Nothing
        Dim messaggi As String() = ProgrammaSulPercorso(Of A131_FatturazioneDifferita)(A010_Principale.StatiPanDin.DOCUMENTI, "H03", {
            Sub(a131)
                ClicCella(a131._dgv_Clienti, 0, a131._dgv_Clienti.Columns("DENOMINAZIONE").Index)
                ddt = String.Join(" ", From r As DataGridViewRow In a131._dgv_DDT.Rows Select CStr(r.Cells("NUMERO").Value) & " " & CStr(r.Cells("DATA").Value))
                totale = a131._txtTotaleFattura.Text
                a131._bnRegistra.PerformClick()
            End Sub})
        Assert.Equal({Localizzazione._DG("00270512"), "Fattura Elettronica generata correttamente," & vbCrLf & "il file XML sarà inviato come pianificato."}, messaggi)
        Assert.Equal("""CLI001""", Valore(Chiamate("SP_SELECT_FULL_CLIENTE_FROM_CODICE").Last(), "@code"))
        Assert.Equal("12 02/12/2026", ddt)
        Assert.Equal("24,40", totale)
        Dim fattura As String = Chiamate("SP_INSERT_FATTURE_EMESSE").Single()
        Assert.Equal("8", Valore(fattura, "@numero"))
        Assert.Equal("E01", Valore(fattura, "@codEsercente").Trim(""""c, " "c))
        Dim ddtFatturato As String = Chiamate("SP_UPDATE_DDT_EMESSI_FROM_CODFATTURA").Single()
        Assert.Equal("""DOC0000000000088""", Valore(ddtFatturato, "@codFattura"))
        Assert.Equal("CLI001", Valore(ddtFatturato, "@codcliente").Trim(""""c, " "c))
    End Sub

    ''' <summary>
    ''' Job 16, deferred invoicing (A131): when the invoice's payment cannot be recorded, the
    ''' invoice's transaction is rolled back before its electronic file is confirmed for sending.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneDifferita_PagamentoNonRegistrato_FileElettronicoNonConfermato()
        Installa()
        AvviaServer(RisposteFatturaDifferita("SP_INSERT_FATTURE_EMESSE", "{""rowsAffected"":1,""output"":{""@code"":""DOC0000000000088""}}",
                                             "SP_NEW_DOCUMENTI_INSERT_PAGAMENTO", "{""error"":""pagamento non registrato""}"))
        ProgrammaSulPercorso(Of A131_FatturazioneDifferita)(A010_Principale.StatiPanDin.DOCUMENTI, "H03", {
            Sub(a131)
                ClicCella(a131._dgv_Clienti, 0, a131._dgv_Clienti.Columns("DENOMINAZIONE").Index)
                a131._bnRegistra.PerformClick()
            End Sub})
        Dim fattura As String = Chiamate("SP_INSERT_FATTURE_EMESSE").Single()
        Dim transazione As String = TransazioneDi(fattura)
        Assert.Contains(transazione & ",", Chiamate("SP_NEW_DOCUMENTI_INSERT_PAGAMENTO").Single())
        Assert.Contains(Chiamate("rollback"), Function(c) c.Contains(transazione & "}"))
        Assert.Empty(Chiamate("SP_ADE_CONFERMA_INFO_FILE"))
    End Sub

End Class
