Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The registry screens (jobs 9-14): each test opens the screen as the main window opens it
''' (chiamante, no MDI container, no offsets), does its main action, and reads what reached
''' stubs/SqlServerStandIn, started on a data folder of the test's own.
''' </summary>
Public Class RegistriesTests
    Inherits Banco

    ''' <summary>
    ''' Job 13, causals (A211): a new drawer causal is searched by its prefix, then saved in upper
    ''' case; emptying the box and saving again is refused.
    ''' </summary>
    <Fact>
    Public Sub Causali_NuovaCausaleCassetto_CercataESalvataInMaiuscolo()
        AvviaServer()
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a211 As New A211_AnaCausali(Nothing, Nothing, 0, 0)
                    a211.Show()
                    a211._rbCassetto.Checked = True
                    a211._txtDenominazione.Text = "prelievo"
                    Evento(a211._txtDenominazione, "OnKeyUp", New KeyEventArgs(Keys.O))
                    Assert.True(a211._bnInserisce.Enabled)
                    a211._bnInserisce.PerformClick()
                    Assert.Equal("", a211._txtDenominazione.Text)

                    a211._txtDenominazione.Text = "x"
                    Evento(a211._txtDenominazione, "OnKeyUp", New KeyEventArgs(Keys.X))
                    a211._txtDenominazione.Text = ""
                    Evento(a211._txtDenominazione, "OnKeyUp", New KeyEventArgs(Keys.Back))
                    a211._bnInserisce.PerformClick()
                    a211._bnEsci.PerformClick()
                End Using
            End Sub)
        Assert.Equal({"Campi Mancanti."}, messaggi.ToArray())
        Assert.Contains("""value"":""prelievo""", Chiamate("SP_CAUSALI_SELECT_BYPREFISSO")(0))
        Dim inserimento As String = Chiamate("SP_CAUSALI_INSERT").Single()
        Assert.Contains("""value"":""PRELIEVO""", inserimento)
        Assert.Contains("""name"":""@tipo"",""type"":""tinyint"",""out"":false,""value"":1", inserimento)
    End Sub

    ''' <summary>
    ''' Job 13, a causal edited (A211, D06 from the main window): the drawer causal found by its
    ''' prefix and clicked in the list with the mouse shows its name and default flag; renamed, it
    ''' is saved under its code.
    ''' </summary>
    <Fact>
    Public Sub Causali_CausaleCliccataEModificata()
        Installa()
        AvviaServer("SP_CAUSALI_SELECT_BYPREFISSO", Tabella("CODICE|DESCRIZIONE|isDefault:bit", """CAU0000000000003"",""PRELIEVO"",true"))
        Dim scelta As String = Nothing
        Dim messaggi As String() = ProgrammaSulPercorso(Of A211_AnaCausali)(A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, "D06", {
            Sub(a211)
                a211._rbCassetto.Checked = True
                a211._txtDenominazione.Text = "prel"
                Evento(a211._txtDenominazione, "OnKeyUp", New KeyEventArgs(Keys.L))
                ClicCella(a211._dgv_Lista, 0, a211._dgv_Lista.Columns("DESCRIZIONE").Index)
                scelta = a211._txtDenominazione.Text & " " & a211._chkIsDefault.Checked & " " & a211._bnInserisce.Text
                a211._txtDenominazione.Text = "prelievo serale"
                a211._bnInserisce.PerformClick()
            End Sub})
        Assert.Empty(messaggi)
        Assert.Equal("PRELIEVO True Aggiorna", scelta)
        Dim modifica As String = Chiamate("SP_CAUSALI_UPDATE").Single()
        Assert.Equal("""CAU0000000000003""", Valore(modifica, "@codice"))
        Assert.Equal("""PRELIEVO SERALE""", Valore(modifica, "@descrizione"))
        Assert.Equal("true", Valore(modifica, "@isDefault"))
        Assert.Equal("1", Valore(modifica, "@tipo"))
    End Sub

    ''' <summary>
    ''' Job 11, sectors (A021): the list comes from SP_SETTORI_SELECT; a new sector passes the
    ''' duplicate check and is saved under the station's keys; an empty name is refused.
    ''' </summary>
    <Fact>
    Public Sub Settori_NuovoSettore_ControllatoESalvato()
        Guardian._Mod_BAR = True
        AvviaServer("SP_SETTORI_SELECT", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""S01"",""BEVANDE""]]}]}",
                    "SP_ALIQUOTE_SELECT", "{""results"":[{""columns"":[""ID"",""ALIQUOTA""],""rows"":[[1,""22""]]}]}",
                    "SP_SETTORI_CHECK_FOR_DUPLICATE", "{""output"":{""@giapresente"":false}}")
        Dim settori As String() = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a021 As New A021_SettoriGruppiCategorie(Nothing, Nothing, 0, 0)
                    a021.Show()
                    settori = a021._lstSettori.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
                    a021._btnInserisciSettore.PerformClick()
                    a021._txtDenominazioneSettore.Text = " alimentari "
                    a021._btnInserisciSettore.PerformClick()
                    a021._btnChiudi.PerformClick()
                End Using
            End Sub)
        Guardian._Mod_BAR = False
        Assert.Equal({"BEVANDE"}, settori)
        Assert.Equal({Localizzazione._DG("00570511")}, messaggi.ToArray())
        Assert.Contains("""value"":""alimentari""", Chiamate("SP_SETTORI_CHECK_FOR_DUPLICATE").Single())
        Dim inserimento As String = Chiamate("SP_SETTORI_INSERT").Single()
        Assert.Contains("""name"":""@key"",""type"":""nchar(3)"",""out"":false,""value"":""RAD""", inserimento)
        Assert.Contains("""value"":""alimentari""", inserimento)
    End Sub

    ''' <summary>
    ''' Job 12, customer types (A042): a type added under the selected one is saved with its full
    ''' path in upper case; a path already in the tree is refused.
    ''' </summary>
    <Fact>
    Public Sub TipologieClienti_FiglioDelNodoScelto_SalvatoConIlPercorso()
        AvviaServer("SP_SELECT_TIPOLOGIECLIENTI_BYCODAZIENDA", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""T1"",""PRIVATI""],[""T2"",""PRIVATI\\VIP""]]}]}")
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a042 As New A042_TipologieClienti(Nothing, Nothing, 0, 0)
                    a042.Show()
                    a042._tvcTC.SelectedNode = a042._tvcTC.Nodes(0)
                    a042._txtNomeNodo.Text = "vip"
                    a042._bnInserisce.PerformClick()
                    a042._tvcTC.SelectedNode = a042._tvcTC.Nodes(0)
                    a042._txtNomeNodo.Text = "soci"
                    a042._bnInserisce.PerformClick()
                    a042._bnAnnulla.PerformClick()
                End Using
            End Sub)
        Assert.Equal({Localizzazione._DG("00660503")}, messaggi.ToArray())
        Dim inserimento As String = Chiamate("SP_INSERT_TIPOLOGIECLIENTI").Single()
        Assert.Contains("""value"":""PRIVATI\\SOCI""", inserimento)
        Assert.Equal(2, Chiamate("SP_SELECT_TIPOLOGIECLIENTI_BYCODAZIENDA").Length)
    End Sub

    ''' <summary>
    ''' Job 14, newsstand bundles (A051): the bundle picked in the list is deleted by its code and
    ''' the list reloaded; a delete that touches no row is reported.
    ''' </summary>
    <Fact>
    Public Sub EdicolaBundle_EliminaIlBundleScelto()
        AvviaServer("SP_SELECT_BOUNDED", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE"",""INIZIO"",""FINE"",""PERPETUO"",""LUN"",""MAR"",""MER"",""GIO"",""VEN"",""SAB"",""DOM""]," &
                    """rows"":[[""B1"",""QUOTIDIANO+INSERTO"",""2024-01-01 00:00:00"",""2024-12-31 00:00:00"",false,true,true,true,true,true,true,true]," &
                    "[""B2"",""SETTIMANALE+DVD"",""2024-01-01 00:00:00"",""2024-12-31 00:00:00"",true,false,false,false,false,false,true,true]]}]}",
                    "SP_DELETE_BOUNDED", "{""rowsAffected"":1}")
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a051 As New A051_EdicolaBundle(Nothing, Nothing, 0, 0)
                    a051.Show()
                    a051._gridBoundle.CurrentRowIndex = 1
                    Assert.True(a051._bnElimina.Enabled)
                    a051._bnElimina.PerformClick()
                    Assert.False(a051._bnElimina.Enabled)
                    File.WriteAllText(Path.Combine(_dati, "SP_DELETE_BOUNDED.json"), "{""rowsAffected"":0}")
                    a051._gridBoundle.CurrentRowIndex = 0
                    a051._gridBoundle.CurrentRowIndex = 1
                    a051._bnElimina.PerformClick()
                    a051._bnAnnulla.PerformClick()
                End Using
            End Sub)
        Assert.Equal({Localizzazione._DG("88880505")}, messaggi.ToArray())
        Dim eliminazioni As String() = Chiamate("SP_DELETE_BOUNDED")
        Assert.Equal(2, eliminazioni.Length)
        Assert.Contains("""name"":""@code"",""type"":""nchar(16)"",""out"":false,""value"":""B2""", eliminazioni(0))
        Assert.Contains("""rollback""", File.ReadAllText(Path.Combine(_dati, "journal.jsonl")))
    End Sub

    ''' <summary>
    ''' Job 10, goods movements (A206): the open document's rows load with the screen; a scanned
    ''' barcode adds a row and the rows are reloaded; a barcode that is not unique is reported; the
    ''' exit prints the movement.
    ''' </summary>
    <Fact>
    Public Sub SpostamentiMerci_BarcodeLetto_AggiungeLaRiga()
        AvviaServer("SP_STORICO_SPOSTAMENTI_INSERT_PRODOTTO_BY_BARCODE", "{""output"":{""@IDRIGA"":7}}",
                    "SP_STORICO_SPOSTAMENTI_SELECT", "{""results"":[{""columns"":[""IDRIGA:bigint"",""DESCRIZIONE"",""SEGNO"",""QTA:decimal(18,4)"",""DATARIGA:datetime""]," &
                    """rows"":[[7,""ACQUA NATURALE 1L"",""+"",1,""2024-05-31 18:30:00""]]}],""output"":{""@TOTDOCUMENTO"":0.45}}")
        Dim righe As Integer = -1, descrizione As String = Nothing
        Dim rapporti As New List(Of String)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a206 As New A206_SpostamentiMerci(Nothing, Nothing, 0, 0)
                    a206.Show()
                    Assert.True(TextRenderer.MeasureText(a206._dtp_dal.Text, a206._dtp_dal.Font).Width <= a206._dtp_dal.Width - SystemInformation.VerticalScrollBarWidth) ' the date fits beside the drop-down button
                    a206._txt_barcode.Text = " 8001234567890 "
                    Evento(a206._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    righe = a206._dgv_righe.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
                    descrizione = CStr(a206._dgv_righe("DESCRIZIONE", 0).Value)
                    File.WriteAllText(Path.Combine(_dati, "SP_STORICO_SPOSTAMENTI_INSERT_PRODOTTO_BY_BARCODE.json"), "{""output"":{""@IDRIGA"":-2}}")
                    a206._txt_barcode.Text = "123"
                    Evento(a206._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    a206._bnEsci.PerformClick()
                End Using
            End Sub, rapporti:=rapporti)
        ' the exit prints the movement: no PDF folder here, so the report is only shown
        Assert.Equal({"Barcode NON univoco!", "La cartella per il salvataggio Automatico del File PDF non Esiste, verrà comunque Visualizzato il Documento."}, messaggi.ToArray())
        Assert.NotEmpty(rapporti) ' the report window was shown
        Assert.Equal(1, righe)
        Assert.Equal("ACQUA NATURALE 1L", descrizione)
        Assert.Equal(3, Chiamate("SP_STORICO_SPOSTAMENTI_SELECT").Length) ' open, after the new row, the print
        Assert.Contains("""name"":""@EAN"",""type"":""nchar(20)"",""out"":false,""value"":""8001234567890""", Chiamate("SP_STORICO_SPOSTAMENTI_INSERT_PRODOTTO_BY_BARCODE")(0))
    End Sub

    ''' <summary>
    ''' Job 10, goods movements (A206): the history printed after an origin, then a destination is
    ''' chosen from their lists is read for that destination only; printed again after the origin
    ''' list is reopened and an origin chosen, it is read for that origin only.
    ''' </summary>
    <Fact>
    Public Sub SpostamentiMerci_StoricoFiltratoPerDestinazione()
        AvviaServer("SP_STORICO_SPOSTAMENTI_SELECT_PARTENZE_DESTINAZIONI", Tabella("CODICE|DESCRIZIONE", """MAG01"",""MAGAZZINO CENTRALE""", """BAR02"",""BAR PISCINA"""),
                    "SP_STORICO_SPOSTAMENTI_SELECT_STORICO", "{""output"":{""@TOTDOCUMENTO"":0}}")
        Dim rapporti As New List(Of String)
        Esegui(Sub()
                   Using a206 As New A206_SpostamentiMerci(Nothing, Nothing, 0, 0)
                       a206.Show()
                       Chiama(a206, "_cmb_partenza_DropDown", a206._cmb_partenza, EventArgs.Empty)
                       a206._cmb_partenza.SelectedIndex = 1
                       Chiama(a206, "_cmb_destinazione_DropDown", a206._cmb_destinazione, EventArgs.Empty)
                       a206._cmb_destinazione.SelectedIndex = 2
                       a206._bn_stampaStorico.PerformClick()
                       Chiama(a206, "_cmb_partenza_DropDown", a206._cmb_partenza, EventArgs.Empty)
                       a206._cmb_partenza.SelectedIndex = 1
                       a206._bn_stampaStorico.PerformClick()
                       a206._bnEsci.PerformClick()
                   End Using
               End Sub, rapporti:=rapporti)
        Dim storici As String() = Chiamate("SP_STORICO_SPOSTAMENTI_SELECT_STORICO")
        Assert.Equal("""1""", Valore(storici(0), "@TIPOFILTRO"))
        Assert.Equal("""BAR02""", Valore(storici(0), "@CODEFILTRO"))
        Assert.Equal("""2""", Valore(storici(1), "@TIPOFILTRO"))
        Assert.Equal("""MAG01""", Valore(storici(1), "@CODEFILTRO"))
    End Sub

    ''' <summary>
    ''' Job 9, article barcodes (A202): a barcode typed before a product is chosen is refused; the
    ''' product found by its barcode lists its barcodes and gets a new default barcode.
    ''' </summary>
    <Fact>
    Public Sub Barcodes_NuovoBarcodeDefaultAlProdottoTrovato()
        AvviaServer("SP_NEW_BARCODES_SELECT_PRODOTTO_BY_EAN", "{""output"":{""@MSG"":"""",""@CODE"":""1A0000000042"",""@DESCRIZIONE"":""ACQUA NATURALE 1L"",""@CODEFORNITORE"":""F-77""}}",
                    "SP_NEW_BARCODES_INSERT_BARCODES", "{""output"":{""@msg"":""""}}",
                    "SP_NEW_BARCODES_SELECT_EAN_ASSOCIATI", Tabella("EAN|QTA:decimal|CORRENTE:bit|CODICE", """8001234567890"",1,true,""1A0000000042"""))
        Dim descrizione As String = Nothing, ean As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a202 As New A202_New_Gestione_Barcodes(Nothing, Nothing, 0, 0)
                    a202.Show()
                    a202._txtEanSingolo.Text = "8"
                    Evento(a202._txtEanSingolo, "OnKeyDown", New KeyEventArgs(Keys.D8))
                    a202._txt_barcode.Text = "8001234567890"
                    Evento(a202._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Return))
                    descrizione = a202._txt_descrizione.Text
                    ean = CStr(a202._dgvBarcodes("EAN", 0).Value)
                    a202._txtEanSingolo.Text = " 2000000000017 "
                    Evento(a202._txtEanSingolo, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    a202._bn_esci.PerformClick()
                End Using
            End Sub)
        Assert.Equal({"PRIMA, Selezionare il Prodotto desiderato", "Per il prodotto selezionato si vuole impostare come Default questo Barcode?"}, messaggi.ToArray())
        Assert.Equal("ACQUA NATURALE 1L", descrizione)
        Assert.Equal("8001234567890", ean)
        Dim inserimento As String = Chiamate("SP_NEW_BARCODES_INSERT_BARCODES").Single()
        Assert.Contains("""name"":""@codArticolo"",""type"":""nchar(16)"",""out"":false,""value"":""1A0000000042""", inserimento)
        Assert.Contains("""name"":""@barcode"",""type"":""nchar(20)"",""out"":false,""value"":""2000000000017""", inserimento)
        Assert.Contains("""name"":""@isConfezione"",""type"":""bit"",""out"":false,""value"":false", inserimento)
        Assert.Contains("""name"":""@isDefault"",""type"":""bit"",""out"":false,""value"":true", inserimento)
    End Sub

    ''' <summary>
    ''' Job 9, article barcodes (A202): a barcode that finds no product, typed after a product was
    ''' found, leaves no product chosen, so the new barcode then typed is refused, not tied to the
    ''' product found before.
    ''' </summary>
    <Fact>
    Public Sub Barcodes_BarcodeSenzaProdottoNonLegaIlPrecedente()
        AvviaServer("SP_NEW_BARCODES_SELECT_PRODOTTO_BY_EAN", "{""output"":{""@MSG"":"""",""@CODE"":""1A0000000042"",""@DESCRIZIONE"":""ACQUA NATURALE 1L"",""@CODEFORNITORE"":""F-77""}}",
                    "SP_NEW_BARCODES_INSERT_BARCODES", "{""output"":{""@msg"":""""}}",
                    "SP_NEW_BARCODES_SELECT_EAN_ASSOCIATI", Tabella("EAN|QTA:decimal|CORRENTE:bit|CODICE", """8001234567890"",1,true,""1A0000000042"""))
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a202 As New A202_New_Gestione_Barcodes(Nothing, Nothing, 0, 0)
                    a202.Show()
                    a202._txt_barcode.Text = "8001234567890"
                    Evento(a202._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Return))
                    ScriviRisposte("SP_NEW_BARCODES_SELECT_PRODOTTO_BY_EAN", "{""output"":{""@MSG"":""Prodotto non trovato"",""@CODE"":"""",""@DESCRIZIONE"":"""",""@CODEFORNITORE"":""""}}")
                    a202._txt_barcode.Text = "8009999999999"
                    Evento(a202._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Return))
                    a202._txtEanSingolo.Text = "2000000000017"
                    Evento(a202._txtEanSingolo, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    a202._bn_esci.PerformClick()
                End Using
            End Sub)
        Assert.Equal("PRIMA, Selezionare il Prodotto desiderato", messaggi.Last())
        Assert.Empty(Chiamate("SP_NEW_BARCODES_INSERT_BARCODES"))
    End Sub

End Class
