Imports System.Reflection
Imports Retail

''' <summary>
''' The multi-company orders screens (job 15), against stubs/SqlServerStandIn started on a data
''' folder of the test's own.
''' </summary>
Public Class OrdersTests
    Inherits Banco

    ''' <summary>
    ''' Job 15, A187's DDT for a received order: with the order's lines in the grid, 'STAMPA DDT'
    ''' writes the DDT with the number shown and the order's customer, then records as a retail
    ''' sale tied to the new DDT code only the lines marked changed, with their fulfilled quantity,
    ''' all in one committed transaction.
    ''' </summary>
    <Fact>
    Public Sub DdtOrdineRicevuto_RegistratoConNumeroERigheDellaGriglia()
        AvviaServer("SP_MULTIAZ_SELECT_ORDINI_FOR_PERIFERICO", "{""results"":[{""columns"":[""IDRIGA:bigint"",""CODICE"",""DENOMINAZIONE"",""CODUNITA"",""QTARICHIESTA:decimal(18,9)""," &
                    """QTAEVASA:decimal(18,9)"",""QTADAEVADERE:decimal(18,9)"",""GIACENZA:decimal(18,9)"",""UPDATED:bit""],""rows"":[" &
                    "[101,""A001"",""ACQUA"",""PZ"",10,6,4,50,true],[102,""A002"",""PANE"",""PZ"",5,0,5,20,false],[103,""A003"",""LATTE"",""LT"",3,3,0,9,true]]}]}",
                    "SP_MULTIAZ_STAMPA_DDT_PERMESSA", "{""output"":{""@esito"":2}}",
                    "SP_MULTIAZ_CALCOLO_TOTALI_BY_ORDINE_RICEVUTO", "{""output"":{""@errCode"":0,""@importoTotaleDocumento"":""9.00"",""@arrotondamento"":""0.00""}}",
                    "SP_ADE_CHECK_CLIENTE", "{""output"":{""@result"":true}}",
                    "SP_MULTIAZ_GET_DDT", "{""results"":[{""columns"":[""QUANTITA"",""PREZZOUNITARIO"",""PREZZOTOTALE"",""VALSCMAG"",""ALIQIVA""],""rows"":[[""6.00"",""1.00"",""6.00"",""0"",""22.00""]]}],""output"":{""@errCode"":0}}",
                    "SP_SELECT_PROGID_DDT_EMESSI", "{""output"":{""@progid"":7}}",
                    "SP_INSERT_DDT_EMESSI", "{""output"":{""@code"":""DDT0000000000007""},""rowsAffected"":1}",
                    "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""SCO0000000000001""}}",
                    "SP_MULTIAZ_PREPARA_ORDINE_DA_EVADERE_SU_PERIFERICO", "{""output"":{""@esito"":true}}")
        Esegui(Sub()
                   Using a187 As New A187_MultiAzOrdiniRicevuti(Nothing, Nothing, 0, 0)
                       ' what the screen's Load and the choice of the order set (merchant, order, customer, DDT number)
                       Dim campi As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_Esercente", campi).SetValue(a187, New Esercente With {._codice = "ES1", ._FE_sezionale = "/A", ._DA_Iban = ""})
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_codiceOrdine", campi).SetValue(a187, "ORD1")
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_codCliente", campi).SetValue(a187, "CL1")
                       GetType(A187_MultiAzOrdiniRicevuti).GetField("_clienteCorrente", campi).SetValue(a187, New _Strutture.Cliente With {.codice = "CL1", .denominazione = "Filiale Nord"})
                       Chiama(a187, "gestioneComboListaEsigibilitaIVA", AdE.EsigibilitaIVAType.I)
                       a187._txt_nDdt.Text = "15"
                       ' the grid's rows exist once its window does, as on the shown screen
                       a187._dgv_lista.Handle.ToString()
                       Chiama(a187, "riempigrigliaOrdini")
                       Assert.Equal(3, a187._dgv_lista.Rows.Count)
                       Chiama(a187, "_bn_stampa_Evasi_Click", Nothing, EventArgs.Empty)
                   End Using
               End Sub, secondi:=60)
        Dim ddt As String = Chiamate("SP_INSERT_DDT_EMESSI").Single()
        Assert.Contains("""name"":""@numero"",""type"":""int"",""out"":false,""value"":15", ddt)
        Assert.Contains("""name"":""@codCliente"",""type"":""nchar(16)"",""out"":false,""value"":""CL1", ddt)
        Dim vendite As String() = Chiamate("SP_MULTIAZ_SIMULAZIONE_INSERT_VENDITA_FOR_DDT")
        Assert.Equal(2, vendite.Length)
        Assert.Contains("""name"":""@idriga"",""type"":""bigint"",""out"":false,""value"":101", vendite(0))
        Assert.Contains("""name"":""@quantita"",""type"":""decimal(18,9)"",""out"":false,""value"":6", vendite(0))
        Assert.Contains("""value"":""DDT0000000000007", vendite(0))
        Assert.Contains("""name"":""@idriga"",""type"":""bigint"",""out"":false,""value"":103", vendite(1))
        Assert.Contains("""name"":""@quantita"",""type"":""decimal(18,9)"",""out"":false,""value"":3", vendite(1))
        ' DDT and sale lines in the first transaction, which is committed
        Assert.Contains("""tran"":1,", ddt)
        Assert.All(vendite, Sub(v) Assert.Contains("""tran"":1,", v))
        Assert.Contains("""tran"":1", Chiamate("commit")(0))
        Assert.Empty(Chiamate("rollback"))
    End Sub

    ''' <summary>
    ''' Job 15, A187's DDT when the number shown is already used (@esito -1): the DDT is not
    ''' written, and the order and its lines stay on the screen, so 'STAMPA DDT' can be pressed
    ''' again as the message asks.
    ''' </summary>
    <Fact>
    Public Sub DdtOrdineRicevuto_NumeroGiaPresente_OrdineRestaPerRiprovare()
        AvviaServer("SP_MULTIAZ_SELECT_ORDINI_FOR_PERIFERICO", "{""results"":[{""columns"":[""IDRIGA:bigint"",""CODICE"",""DENOMINAZIONE"",""CODUNITA"",""QTARICHIESTA:decimal(18,9)""," &
                    """QTAEVASA:decimal(18,9)"",""QTADAEVADERE:decimal(18,9)"",""GIACENZA:decimal(18,9)"",""UPDATED:bit""],""rows"":[" &
                    "[101,""A001"",""ACQUA"",""PZ"",10,6,4,50,true],[102,""A002"",""PANE"",""PZ"",5,0,5,20,false]]}]}",
                    "SP_MULTIAZ_STAMPA_DDT_PERMESSA", "{""output"":{""@esito"":-1}}")
        Dim campi As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim righe As Integer = -1
        Dim ordine As Object = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a187 As New A187_MultiAzOrdiniRicevuti(Nothing, Nothing, 0, 0)
                    GetType(A187_MultiAzOrdiniRicevuti).GetField("_Esercente", campi).SetValue(a187, New Esercente With {._codice = "ES1", ._FE_sezionale = "/A", ._DA_Iban = ""})
                    GetType(A187_MultiAzOrdiniRicevuti).GetField("_codiceOrdine", campi).SetValue(a187, "ORD1")
                    GetType(A187_MultiAzOrdiniRicevuti).GetField("_codCliente", campi).SetValue(a187, "CL1")
                    GetType(A187_MultiAzOrdiniRicevuti).GetField("_clienteCorrente", campi).SetValue(a187, New _Strutture.Cliente With {.codice = "CL1", .denominazione = "Filiale Nord"})
                    a187._txt_nDdt.Text = "15"
                    a187._dgv_lista.Handle.ToString()
                    Chiama(a187, "riempigrigliaOrdini")
                    Chiama(a187, "_bn_stampa_Evasi_Click", Nothing, EventArgs.Empty)
                    righe = a187._dgv_lista.Rows.Count
                    ordine = GetType(A187_MultiAzOrdiniRicevuti).GetField("_codiceOrdine", campi).GetValue(a187)
                End Using
            End Sub, secondi:=60)
        Assert.Contains(messaggi, Function(m) m.Contains("Numero DDT"))
        Assert.Empty(Chiamate("SP_INSERT_DDT_EMESSI"))
        Assert.Equal("ORD1", ordine)
        Assert.Equal(2, righe)
    End Sub

    ''' <summary>
    ''' Job 15, A190_MultiAzUnisciOrdiniNonEvasi (A187's outstanding items): when a merge stops at a
    ''' row the database refuses, the rows already merged are not merged again by the next press
    ''' of the merge button.
    ''' </summary>
    <Fact>
    Public Sub UnisciNonEvasi_DopoUnErrore_RigheGiaUniteNonRiunite()
        AvviaServer("SP_MULTIAZ_SELECT_ORDINI_DA_UNIRE", Tabella("IDRIGA:bigint|CODAZIENDA|CODPRODOTTO|CODICEF|DENOMINAZIONE|CODUNITA|TOTQTARICHIESTA:decimal(18,9)|QTAINEVASIONE:decimal(18,9)|" &
                                                                 "TOTQTADAEVADERE:decimal(18,9)|TOTQTAEVASA:decimal(18,9)|UPDATED:bit|GIACENZA:decimal(18,9)",
                                                                 "1,""AZ1"",""P1"",""F1"",""ACQUA"",""PZ"",10,4,4,6,true,50", "2,""AZ1"",""P2"",""F2"",""PANE"",""PZ"",5,5,5,0,true,20"),
                    "SP_MULTIAZ_UNISCI_PRODOTTI_INEVASI", "{""output"":{""@esito"":true}}",
                    "SP_MULTIAZ_UNISCI_PRODOTTI_INEVASI@codProdotto=P2", "{""output"":{""@esito"":false}}")
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a190 As New A190_MultiAzUnisciOrdiniNonEvasi(Nothing, Nothing, 0, 0, "ORD1")
                    a190._dgv_lista.Handle.ToString()
                    Chiama(a190, "riempigrigliaOrdini")
                    Assert.Equal(2, a190._dgv_lista.Rows.Count)
                    Chiama(a190, "_bn_unisci_Click", Nothing, EventArgs.Empty)
                    Chiama(a190, "_bn_unisci_Click", Nothing, EventArgs.Empty)
                End Using
            End Sub)
        Assert.Equal(2, messaggi.Where(Function(m) m.Contains("UNIONE INTERROTTA")).Count())
        Dim unioni As String() = Chiamate("SP_MULTIAZ_UNISCI_PRODOTTI_INEVASI")
        Assert.Equal(1, unioni.Where(Function(u) Valore(u, "@codProdotto").Contains("P1")).Count())
        Assert.Equal(2, unioni.Where(Function(u) Valore(u, "@codProdotto").Contains("P2")).Count())
    End Sub

End Class
