Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The sales screens and their dialogs (jobs 4-8 and 25): each test opens the screen as its caller
''' opens it (chiamante, no MDI container, no offsets), does its main action, and reads what the
''' screen computed or what reached stubs/SqlServerStandIn, started on a data folder of the test's own.
''' </summary>
Public Class SalesTests
    Inherits Banco

    ''' <summary>
    ''' Job 25, the search dialog (X010) as the touch and menu screens open it for an article: the
    ''' only match of the opening search is written into the box, searched again by its name, and
    ''' Enter hands that row to the caller.
    ''' </summary>
    <Fact>
    Public Sub Ricerca_UnicoRisultato_ConfermatoConInvio()
        AvviaServer("SP_ARTICOLI_SELECT_FULL", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""A001"",""ACQUA NATURALE""]]}]}")
        Dim scelto As DataRow = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using x010 As New X010_RicercaGeneralizzata(Nothing, Nothing, 0, 0, 100, 1)
                    AddHandler x010.valoreConfermato, Sub(riga) scelto = riga
                    x010.Show()
                    Assert.Equal("ACQUA NATURALE", x010._txtRicerca.Text)
                    Evento(x010._txtRicerca, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                End Using
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal("A001", scelto("CODICE"))
        Dim ricerche As String() = Chiamate("SP_ARTICOLI_SELECT_FULL")
        Assert.Contains("""name"":""@filtro"",""type"":""nvarchar(200)"",""out"":false,""value"":""""", ricerche(0))
        Assert.Contains("""value"":""ACQUA NATURALE""", ricerche(1))
        Assert.Contains("""name"":""@KAZI"",""type"":""nchar(3)"",""out"":false,""value"":""001""", ricerche(1))
    End Sub

    ''' <summary>
    ''' Job 5, the change (B013): cash below the amount due is refused and the dialog stays open;
    ''' enough cash writes the change into the receipt's box.
    ''' </summary>
    <Fact>
    Public Sub Resto_ContanteInsufficienteRifiutato_PoiRestoScritto()
        Dim resto As New TextBox With {.Visible = False}
        Dim aperto As Boolean = False
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using b013 As New B013_ImpostazioneResto(Nothing, Nothing, 0, 0, resto, Nothing)
                    b013.Show()
                    b013.Importo = 12.3D
                    b013._btnADD_10E.PerformClick()
                    b013.Close()
                    aperto = b013.Visible
                    b013._btnADD_10E.PerformClick()
                    b013.Close()
                End Using
            End Sub)
        Assert.True(aperto)
        Assert.Equal({Localizzazione._DG("88880601")}, messaggi.ToArray())
        Assert.Equal(7.7D, Decimal.Parse(resto.Text))
        Assert.True(resto.Visible)
    End Sub

    ''' <summary>
    ''' Job 4, a newsstand bundle's data (A055): the stored bundle is loaded into the dialog and
    ''' saved back unchanged, with its weekdays, its end date and not permanent.
    ''' </summary>
    <Fact>
    Public Sub Bundle_DatiCaricati_SalvatiComeLetti()
        AvviaServer("SP_SELECT_BOUNDED_BY_CODE", "{""results"":[{""columns"":[""GGINIZIO"",""MMINIZIO"",""YYINIZIO"",""GGFINE"",""MMFINE"",""YYFINE"",""LUN"",""MAR"",""MER"",""GIO"",""VEN"",""SAB"",""DOM"",""PERPETUA""]," &
                    """rows"":[[1,5,2024,11,5,2024,true,false,false,false,false,false,true,false]]}]}")
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a055 As New A055_EdicolaBundleDati(Nothing, Nothing, 0, 0, "B01")
                    a055.Show()
                    Assert.Equal("10", a055._txtGiorni.Text)
                    a055._bnInserisce.PerformClick()
                End Using
            End Sub)
        Assert.Empty(messaggi)
        Dim salvataggio As String = Chiamate("SP_UPDATE_BOUNDED").Single()
        Assert.Contains("""name"":""@ggfine"",""type"":""tinyint"",""out"":false,""value"":11", salvataggio)
        Assert.Contains("""name"":""@yyfine"",""type"":""smallint"",""out"":false,""value"":2024", salvataggio)
        Assert.Contains("""name"":""@lun"",""type"":""bit"",""out"":false,""value"":true", salvataggio)
        Assert.Contains("""name"":""@mar"",""type"":""bit"",""out"":false,""value"":false", salvataggio)
        Assert.Contains("""name"":""@dom"",""type"":""bit"",""out"":false,""value"":true", salvataggio)
        Assert.Contains("""name"":""@perpetua"",""type"":""bit"",""out"":false,""value"":false", salvataggio)
    End Sub

    ''' <summary>
    ''' Job 8, a touch group (A014) as the touch panel opens it for a new group: an empty name is
    ''' refused (it opens named GRUPPO n); a named group is inserted with the ShopRelax bit set and the kitchen bit cleared in
    ''' the settings it was given (6 becomes 5).
    ''' </summary>
    <Fact>
    Public Sub GruppoTouch_NuovoGruppo_SalvatoConLeImpostazioni()
        AvviaServer()
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a014 As New A014_Touch_GestioneGruppo(Nothing, Nothing, 0, 0, 3, "", False, 3, "", False, 6, 0)
                    a014.Show()
                    Assert.Equal("GRUPPO 3", a014._txtDescrizione.Text)
                    a014._txtDescrizione.Text = " "
                    a014._bnInserisce.PerformClick()
                    a014._txtDescrizione.Text = "BEVANDE"
                    a014._chkViewOnShopRelax.Checked = True
                    a014._chkSoloConCucinaAperta.Checked = False
                    a014._bnInserisce.PerformClick()
                End Using
            End Sub)
        Assert.Equal({"La descrizione del gruppo deve essere valorizzata"}, messaggi.ToArray())
        Dim inserimento As String = Chiamate("SP_TOUCH_G_INSERT_GRUPPO").Single()
        Assert.Contains("""name"":""@NUMGRUPPO"",""type"":""tinyint"",""out"":false,""value"":3", inserimento)
        Assert.Contains("""value"":""BEVANDE""", inserimento)
        Assert.Contains("""name"":""@IMPOSTAZIONI"",""type"":""int"",""out"":false,""value"":5", inserimento)
    End Sub

    ''' <summary>
    ''' Job 6, the drawer count (A208): the expected drawer is the previous total plus the computed
    ''' sales (100 + 250.50); the difference is counted + withdrawn - expected (300 + 40 - 350.50).
    ''' Saving writes the header with that difference, then each row under the id the header
    ''' returned, in one transaction, and shows the report with the same figures.
    ''' </summary>
    <Fact>
    Public Sub Cassetto_DifferenzaCalcolata_SalvataConLeRighe()
        AvviaServer("SP_NEW_GESTIONE_CASSETTO_LOAD", "{""output"":{""@TOTALEPRECEDENTE"":100,""@TOTALECALCOLATO"":250.5}}",
                    "SP_NEW_GESTIONE_CASSETTO_LOAD_CONTEGGIATI", "{""results"":[{""columns"":[""desc"",""Totale:decimal(18,9)"",""var:decimal(18,9)"",""idcassetto:bigint""],""rows"":[[""BANCONOTE"",300,0,0]]}],""output"":{""@TOTALECONTEGGIATO"":300}}",
                    "SP_NEW_GESTIONE_CASSETTO_LOAD_PRELEVATI", "{""results"":[{""columns"":[""desc"",""Totale:decimal(18,9)"",""idcassetto:bigint""],""rows"":[[""VERSAMENTO"",40,0]]}],""output"":{""@TOTALEPRELEVATO"":40}}",
                    "SP_NEW_GESTIONE_CASSETTO_INSERT", "{""output"":{""@IDCASSETTO"":7}}",
                    "SP_NEW_GESTIONE_CASSETTO_FOR_REPORT", "{""output"":{""@POSTAZIONE"":""CASSA 1""}}")
        Dim rapporto As New List(Of String)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a208 As New A208_GestioneCassetto(Nothing, Nothing, 0, 0)
                    a208.Show()
                    Assert.Equal(350.5D, CDec(a208._txtTotCassettoAttuale.Text))
                    Assert.Equal(-10.5D, CDec(a208._txt_differenza.Text))
                    a208._bnSalva.PerformClick()
                    a208._bnEsci.PerformClick()
                End Using
            End Sub, rapporti:=rapporto)
        Assert.Empty(messaggi)
        Dim testata As String = Chiamate("SP_NEW_GESTIONE_CASSETTO_INSERT").Single()
        Assert.Contains("""name"":""@DIFFERENZAINIZIALE"",""type"":""decimal(18,9)"",""out"":false,""value"":-10.500000000", testata)
        Dim contati As String = Chiamate("SP_NEW_GESTIONE_CASSETTO_INSERT_CONTEGGIATI").Single()
        Assert.Contains("""name"":""@TOTALE"",""type"":""decimal(18,9)"",""out"":false,""value"":300.000000000", contati)
        Assert.Contains("""name"":""@IDCASSETTO"",""type"":""bigint"",""out"":false,""value"":7", contati)
        Assert.Contains("""value"":""BANCONOTE""", contati)
        Dim prelevati As String = Chiamate("SP_NEW_GESTIONE_CASSETTO_INSERT_PRELEVATI").Single()
        Assert.Contains("""name"":""@IDCASSETTO"",""type"":""bigint"",""out"":false,""value"":7", prelevati)
        Assert.Contains("""tran"":", prelevati)
        Assert.Contains("TotDifferenza=-10,50", rapporto)
        Assert.Contains("TotAttuale=350,50", rapporto)
    End Sub

    ''' <summary>
    ''' Job 7, a new table on the map (A182) as A180 opens it at cell 3,2 in group 2: an empty name
    ''' is refused; a shape the map has no room for (4) is refused after the name check; the
    ''' allowed shape 3 is inserted with the name typed.
    ''' </summary>
    <Fact>
    Public Sub Tavolo_NomeEFormaControllati_PoiInserito()
        AvviaServer("SP_MAP_TOUCH_P_CHECK_VALID_NAME", "{""output"":{""@OK"":true}}")
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim tavolo As New MapTouch.PULSANTE With {.label2 = "", .tipoTavolo = 3, .posX = 3, .posY = 2}
                Using a182 As New A182_MapTouch_GestionePulsante(Nothing, Nothing, 0, 0, 2, False, tavolo,
                                                                 False, False, True, False, False, False, False, False, False, False, False, False, False, False)
                    a182.Show()
                    a182._bnInserisce.PerformClick()
                    a182._txtNomeTavolo.Text = "T5"
                    a182._btnFormaSuccessiva.PerformClick()
                    a182._bnInserisce.PerformClick()
                    a182._btnFormaPrecedente.PerformClick()
                    a182._bnInserisce.PerformClick()
                End Using
            End Sub)
        Assert.Equal({"Il nome del tavolo non può essere vuoto", "Non c'è sufficiente spazio per il tavolo selezionato"}, messaggi.ToArray())
        Assert.Equal(2, Chiamate("SP_MAP_TOUCH_P_CHECK_VALID_NAME").Length)
        Dim inserimento As String = Chiamate("SP_MAP_TOUCH_P_INSERT_PULSANTE").Single()
        Assert.Contains("""name"":""@NUMGRUPPO"",""type"":""tinyint"",""out"":false,""value"":2", inserimento)
        Assert.Contains("""name"":""@X"",""type"":""tinyint"",""out"":false,""value"":3", inserimento)
        Assert.Contains("""name"":""@Y"",""type"":""tinyint"",""out"":false,""value"":2", inserimento)
        Assert.Contains("""name"":""@FORMA"",""type"":""tinyint"",""out"":false,""value"":3", inserimento)
        Assert.Contains("""value"":""T5""", inserimento)
    End Sub

End Class
