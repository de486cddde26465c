Imports System.IO
Imports System.Xml
Imports Retail

''' <summary>
''' Documents and electronic files (jobs 16, 17): the e-invoice that eDocumento writes, read back by
''' eDocumentoLoader, and the takings file of eCorrispettivo, against stubs/SqlServerStandIn
''' started on a data folder of the test's own.
''' </summary>
Public Class DocumentsTests
    Inherits Banco

    ''' <summary>
    ''' An invoice as A130 builds it (merchant, customer, one line, one VAT summary) goes through
    ''' generaIntestazione, generaCorpo, salvaXmlOnDb and generaFileXml; eDocumentoLoader reads
    ''' the written file back with the same values.
    ''' </summary>
    <Fact>
    Public Sub FatturaElettronica_ScrittaDaEDocumento_RilettaDaEDocumentoLoader()
        AvviaServer("SP_ADE_AUTOINCID_PROG_INVIO", "{""output"":{""@PROGINVIO"":""42""}}",
                    "SP_ADE_INSERT_INFO_FILE", "{""output"":{""@univoco"":""UNI0000000000001""}}")

        Dim esercente As New Esercente With {._codice = "ES1", ._DA_paeseAssegnante = "IT", ._DA_codice = "01234567890",
            ._DA_denominazione = "Bar Centrale srl", ._DA_regimeFiscale = AdE.RegimeFiscaleType.RF01, ._DA_indirizzo = "Via Roma",
            ._DA_numCivico = "1", ._DA_cap = "00100", ._DA_comune = "Roma", ._DA_prov = "RM", ._DA_nazione = "IT",
            ._FE_sezionale = "/A", ._FE_TipoSezionale = False, ._FE_PathFile = Path.Combine(_dati, "FE"), ._DA_Iban = ""}
        Dim cliente As New _Strutture.Cliente With {.codice = "CL1", .denominazione = "Rossi spa", .piva = "09876543210",
            .via = "Via Milano", .ADE_NumeroCivico = "5", .cap = "20100", .nomecomune = "Milano", .prov = "MI", .ADE_Nazione = "IT",
            .ADE_CodiceDestinatario = "ABC1234", .ADE_CodeCondizionePagamento = AdE.CondizioniPagamentoType.TP02,
            .ADE_CodeModalitaPagamento = AdE.ModalitaPagamentoType.MP05}
        Dim generali As New _Strutture.ADE_EDocumentoDatiGenerali With {.TipoDocumento = "Fattura", .Divisa = "EUR",
            .Data = New Date(2024, 5, 31), .Numero = "15", .ImportoTotaleDocumento = "24.40", .ImportoPagamento = "24.40"}
        Dim linee As New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")
        For Each c As String In {"NUMEROLINEA", "DESCRIZIONE", "QUANTITA", "PREZZOUNITARIO", "VALSCMAG", "PREZZOTOTALE", "ALIQIVA", "NATURA_IVA"}
            linee.Columns.Add(c)
        Next
        linee.Rows.Add("1", "Caffè in grani", "2.00", "10.00000000", "", "20.00000000", "22.00", "")
        Dim riepilogo As New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")
        For Each c As String In {"ALIQUOTAIVA", "NATURA_IVA", "IMPONIBILEIMPORTO", "IMPOSTA", "ARROTONDAMENTO", "ESIGIBILITA", "RIF_NORMATIVO"}
            riepilogo.Columns.Add(c)
        Next
        riepilogo.Rows.Add("22.00", "", "20.00", "4.40", "0.00", "I", "")

        Dim docXml As String = String.Empty
        Dim percorsi As Dictionary(Of String, String)
        Dim errore As String = String.Empty
        Using doc As New eDocumento(False, "")
            doc._Cedente_ = esercente
            doc._Cessionario_ = cliente
            doc._formatoTrasmissione_ = "B2B"
            doc._DatiGenerali_ = generali
            doc._righeCorpo_ = linee
            doc._righeAliquoteIva_ = riepilogo
            doc._pathFile_ = esercente._FE_PathFile
            percorsi = doc._pathComplete_
            Assert.True(doc.generaIntestazione(errore), errore)
            Assert.True(doc.generaCorpo(errore), errore)
            doc._codiceDocumentoBELNEZA = "DOC0000000000015"
            Assert.True(doc.salvaXmlOnDb(docXml))
            Assert.Equal("UNI0000000000001", doc._idDBInfoFile_)
        End Using
        Assert.EndsWith("IT01234567890_00042.xml", percorsi("Xml"))
        Assert.Contains("""value"":""DOC0000000000015""", Chiamate("SP_ADE_INSERT_INFO_FILE").Single())
        Assert.True(eDocumento.generaFileXml(docXml, percorsi("Xml")))

        Using loader As New eDocumentoLoader
            loader._docXML_ = File.ReadAllText(percorsi("Xml"))
            Assert.True(loader.caricaFileDOM())
            Assert.Equal("Bar Centrale srl", loader.Cedente()._DA_denominazione)
            Dim letto As _Strutture.Cliente
            Assert.True(loader.Cessionario(letto))
            Assert.Equal("09876543210", letto.piva)
            Assert.Equal("ABC1234", letto.ADE_CodiceDestinatario)
            Dim dg As _Strutture.ADE_EDocumentoDatiGenerali
            Assert.True(loader.DatiGenerali(dg))
            Assert.Equal("15/A", dg.Numero)
            Assert.Equal("TD01", dg.TipoDocumento)
            Dim righe As DataTable = loader.DettaglioLinee()
            Assert.Equal(1, righe.Rows.Count)
            Assert.Equal("Caffè in grani", righe.Rows(0)("DESCRIZIONE"))
            Assert.Equal(GestioneStringhe.SPCV("20.00"), righe.Rows(0)("PREZZOTOTALE"))
            Assert.Equal(GestioneStringhe.SPCV("4.40"), loader.DatiRiepilogo().Rows(0)("IMPOSTA"))
            Dim pagamento As _Strutture.ADE_EDocumentoDatiPagamento
            Assert.True(loader.DatiPagamento(pagamento))
            Assert.Equal(AdE.ModalitaPagamentoType.MP05, pagamento.ModalitaPagamento)
        End Using
    End Sub

    ''' <summary>
    ''' A takings file as A214_AdE_Corrispettivi makes it: two days, their VAT totals in the file.
    ''' </summary>
    <Fact>
    Public Sub Corrispettivi_FileConITotaliDelGiorno()
        AvviaServer("SP_ADE_CORR_AUTOINCID_PROG_INVIO", "{""output"":{""@PROGINVIO"":""7""}}")
        Using l As New listOfEsercenti
            l.LoadDizionarioREGEX()
        End Using
        Dim giorni As New SortedDictionary(Of Date, DataTable)
        For Each g In {New With {.d = New Date(2024, 5, 2), .imp = "100.00", .iva = "22.00"},
                       New With {.d = New Date(2024, 5, 1), .imp = "50.00", .iva = "5.00"}}
            Dim t As New DataTable("CORR")
            t.Columns.Add("ImponibileImporto") : t.Columns.Add("Imposta") : t.Columns.Add("Aliquota") : t.Columns.Add("Natura")
            t.Rows.Add(g.imp, g.iva, If(g.iva = "22.00", "22.00", "10.00"), "")
            giorni.Add(g.d, t)
        Next
        Dim esercente As New Esercente With {._DA_nazione = "IT", ._DA_codice = "01234567890", ._DA_cFiscale = "01234567890"}
        Dim cartella As String = _dati & Path.DirectorySeparatorChar
        Dim messaggio As String = String.Empty
        Dim xml As String = String.Empty
        Using corr As New eCorrispettivo()
            corr._Cedente_ = esercente
            Assert.True(corr.GeneraNomeFile(messaggio), messaggio)
            Assert.True(corr.GeneraIntestazione(messaggio), messaggio)
            corr._tipoDocumento_ = AdECorr.TipoDocumentoType.TD12
            corr._listaCorrispettivi_ = giorni
            Assert.True(corr.GeneraDTE(messaggio), messaggio)
            Assert.True(corr.generaDocXml(xml), "generaDocXml")
            Assert.True(corr.generaFileXml(xml, cartella), "generaFileXml")
        End Using

        Dim file As String = Path.Combine(_dati, "IT01234567890_DF_00007.xml")
        Assert.True(IO.File.Exists(file), String.Join(",", Directory.GetFiles(_dati)))
        Dim doc As New XmlDocument
        doc.Load(file)
        Dim corpi As XmlNodeList = doc.SelectNodes("//*[local-name()='DatiFatturaBodyDTE']")
        Assert.Equal(2, corpi.Count)
        Assert.Equal("2024-05-01", corpi(0).SelectSingleNode(".//*[local-name()='Data']").InnerText)
        Assert.Equal("50.00", corpi(0).SelectSingleNode(".//*[local-name()='ImponibileImporto']").InnerText)
        Assert.Equal("22.00", corpi(1).SelectSingleNode(".//*[local-name()='Imposta']").InnerText)
        Dim totale As Decimal = doc.SelectNodes("//*[local-name()='ImponibileImporto']").Cast(Of XmlNode)().Sum(Function(n) Decimal.Parse(n.InnerText, Globalization.CultureInfo.InvariantCulture))
        Assert.Equal(150D, totale)
    End Sub

End Class
