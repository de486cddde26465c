Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The sweep of jobs 19, 22 and 25: each test opens the screen as the main window's OPEN_... method
''' builds it, behind the licence check, on a copy of the install root (its Configs/Impostazioni.xml
''' read by mainModule.CaricaImpostazioni) and stubs/SqlServerStandIn on a data folder of its own.
''' </summary>
Public Class SweepsetTests
    Inherits Banco

    Public Sub New()
        Installa()
        mainModule.CaricaImpostazioni()
        AvviaServer()
    End Sub

    ''' <summary>
    ''' Job 19, settings (A140, G07): the screen reads Impostazioni.xml and the current skin,
    ''' language and document; a skin outside the three is refused; the name changed on the screen is
    ''' written to the file with the language path and document code the stand-in gives and the skin's
    ''' image folder, which the install holds; the skin is saved, and the restart notice is shown.
    ''' </summary>
    <Fact>
    Public Sub Impostazioni_SalvaNelFileEAvvisaDelRiavvio()
        Dim anteprima As String = Path.Combine(_dati, "green.png")
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(anteprima)
        End Using
        ScriviRisposte("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                       "SP_SELECT_SKIN_ATTUALE", "{""output"":{""@descrizione"":""GREEN"",""@path"":" & Newtonsoft.Json.JsonConvert.ToString(anteprima) & "}}",
                       "SP_SELECT_LINGUA_ATTUALE", "{""output"":{""@descrizione"":""ITALIANO""}}",
                       "SP_SELECT_DOCUMENTO_ATTUALE", "{""output"":{""@descrizione"":""SCONTRINO""}}",
                       "SP_SELECT_ORDINI_FAST", Tabella("ID:int|DENOMINAZIONE", "1,""ORDINE BAR"""),
                       "SP_UPDATE_LINGUA_ATTUALE", "{""output"":{""@path"":""LINGUA/ITA.xml""}}",
                       "SP_SELECT_COD_DOCUMENTO_FROM_DESCRIZIONE", "{""output"":{""@coddocumento"":""1""}}")
        ' as the start loads the merchants before the main window
        Using esercenti As New listOfEsercenti
            Libreria_Impostazioni._VG_Esercenti_LISTA = esercenti._lista_
        End Using
        Dim ragioneSociale As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim a140 As New A140_Impostazioni(Nothing, Nothing, 0, 0)
                a140.Show()
                ragioneSociale = a140._txt_rag_soc.Text
                Assert.Equal("GREEN", a140._cmb_skin.Text)
                a140._cmb_skin.Text = "BLU"
                a140._bnAggiorna.PerformClick()
                a140._cmb_skin.Text = "GREEN"
                a140._txt_rag_soc.Text = "Bar Centrale"
                a140._bnAggiorna.PerformClick()
                Assert.True(a140.IsDisposed)
            End Sub)
        Assert.Equal("Negozio di prova", ragioneSociale)
        Assert.Equal({"Shin non impostata", "Per Rendere effettive le Modifiche,  Chiudere e Riaprire il Programma."}, messaggi.ToArray())
        Dim xml As New SostitutoHandlerXml(Path.Combine(_radice, "Configs", "Impostazioni.xml"))
        Assert.Equal("Bar Centrale", xml.GetValue("//cliente/text()"))
        Assert.Equal("LINGUA/ITA.xml", xml.GetValue("//linguaRoot/text()"))
        Assert.Equal("1", xml.GetValue("//documentoDefault/text()"))
        Assert.True(File.Exists(Path.Combine(_radice, xml.GetValue("//imageRoot/text()").Replace("\"c, "/"c), "TESTI", "COLOR.XML")))
        Assert.Contains("""value"":""GREEN""", Chiamate("SP_UPDATE_SKIN_ATTUALE").Single())
    End Sub

    ''' <summary>
    ''' Job 22, vending machines (C001, D07): "add distributor" on the LaserVideo page inserts a row
    ''' of type 1 and shows it with its customer's name for its code; starting the connector with that
    ''' row's other settings still empty is refused.
    ''' </summary>
    <Fact>
    Public Sub Distributori_AggiuntoUnLaserVideo_AvvioSenzaSettaggiRifiutato()
        Guardian._Mod_InterfVending = True
        ScriviRisposte("SP_VENDING_MACHINES_SETTINGS_INSERT_RIGA", "{""output"":{""@esito"":true}}",
                       "SP_NEW_ORDINI_SELECT_CLIENTI_FOR_RIGHE_ORDINE", Tabella("CODICE|CLIENTE", """CLI001"",""BAR SPORT"""),
                       "SP_SELECT_OPERATORI", Tabella("CODICE|DENOMINAZIONE", """OP001"",""MARIO ROSSI"""),
                       "SP_SELECT_POSTAZIONI", Tabella("CODICE|DENOMINAZIONE", """CASSA01"",""CASSA BANCO"""))
        Dim righe As New List(Of Integer), cliente As Object = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using c001 As New C001_VendingMachine_Anagrafica(Nothing, Nothing, 0, 0)
                    c001.Show()
                    righe.Add(c001._dgvLSRV.Rows.Count)
                    ' the row the procedure adds, as the settings list gives it back
                    ScriviRisposte("SP_LSRV_SELECT_SETTINGS", Tabella("IDRIGA:int|COD_POSTAZIONE|COD_CLIENTE|COD_OPERATORE|URL_REFERENCE|GATE_REFERENCE|IDTOUCH", "7,"""",""CLI001"","""","""","""",""1"""))
                    c001.AddMachine.PerformClick()
                    righe.Add(c001._dgvLSRV.Rows.Count)
                    cliente = c001._dgvLSRV("COD_CLIENTE", 0).Value
                    c001._bnAvvia.PerformClick()
                End Using
            End Sub)
        Guardian._Mod_InterfVending = False
        Assert.Equal({0, 1}, righe.ToArray())
        Assert.Equal("BAR SPORT", cliente)
        Assert.Equal({"Settaggi Mancanti"}, messaggi.ToArray())
        Assert.Contains("""name"":""@tipo"",""type"":""tinyint"",""out"":false,""value"":1", Chiamate("SP_VENDING_MACHINES_SETTINGS_INSERT_RIGA").Single())
    End Sub

    ''' <summary>
    ''' Job 22, vending machines (C001, D07): after a row of the LaserVideo page has been edited, the
    ''' empty alert mail of a second row is opened for editing and left as it is: no error is shown
    ''' and that row keeps its own address, port and empty mail.
    ''' </summary>
    <Fact>
    Public Sub Distributori_RigaSenzaMailAperta_TieneISuoiValori()
        Guardian._Mod_InterfVending = True
        ScriviRisposte("SP_LSRV_SELECT_SETTINGS", Tabella("IDRIGA:int|COD_POSTAZIONE|COD_CLIENTE|COD_OPERATORE|URL_REFERENCE|GATE_REFERENCE:int|MDESTINATARIO|IDTOUCH",
                                                          "1,""CASSA01"","""","""",""http://10.0.0.1"",8080,""bar@negozio.it"",""1""",
                                                          "2,""CASSA02"","""","""",""http://10.0.0.2"",8081,null,""2"""))
        Dim seconda As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using c001 As New C001_VendingMachine_Anagrafica(Nothing, Nothing, 0, 0)
                    c001.Show()
                    For Each riga As Integer In {0, 1}
                        c001._dgvLSRV.CurrentCell = c001._dgvLSRV("MDESTINATARIO", riga)
                        c001._dgvLSRV.BeginEdit(False)
                        c001._dgvLSRV.EndEdit()
                    Next
                    seconda = String.Join("|", {"URL_REFERENCE", "GATE_REFERENCE", "MDESTINATARIO"}.Select(Function(c) Convert.ToString(c001._dgvLSRV(c, 1).Value)))
                End Using
            End Sub)
        Guardian._Mod_InterfVending = False
        Assert.Empty(messaggi)
        Assert.Equal("http://10.0.0.2|8081|", seconda)
    End Sub

    ''' <summary>
    ''' Job 25, the numeric keypad (V006) as the receipt opens it for a price with two decimals and no
    ''' sign: a third decimal and the minus key are ignored, and Invio hands the value to the caller.
    ''' </summary>
    <Fact>
    Public Sub Tastierino_DueDecimaliSenzaSegno_ConfermaIlValore()
        Dim confermati As New List(Of Decimal)
        Dim display As String = Nothing
        Esegui(Sub()
                   Dim v006 As New V006_CommonKeypad(Nothing, "Prezzo", 0, False, True, False, 2)
                   AddHandler v006.valoreConfermato, Sub(valore, inPercentuale, suSingolo) confermati.Add(valore)
                   v006.Show()
                   For Each tasto As Button In {v006._btn1, v006._btn2, v006._btnPunto, v006._btn3, v006._btn4, v006._btn5, v006._btnNegativo}
                       tasto.PerformClick()
                   Next
                   display = v006._lblDisplay.Text
                   v006._btnInvio.PerformClick()
                   Assert.True(v006.IsDisposed OrElse Not v006.Visible)
               End Sub)
        Assert.Equal("12,34", display)
        Assert.Equal({12.34D}, confermati.ToArray())
    End Sub

    ''' <summary>
    ''' The keypad with two fixed decimals on a negative entry, the sign toggled on 0 or the start
    ''' negative (as the free sale opens it on a negative price): digits 1, 2, 3 give -1,23.
    ''' </summary>
    <Fact>
    Public Sub Tastierino_DueDecimaliNegativo_CifreRestanoNegative()
        Dim display As New List(Of String), valori As New List(Of Decimal)
        Esegui(Sub()
                   For Each inizioNegativo As Boolean In {False, True}
                       Dim v006 As New V006_CommonKeypad(Nothing, "Prezzo", If(inizioNegativo, -5D, 0D), True, True, False, 2, inizioNegativo, False, 0, False, True, True)
                       v006.Show()
                       Dim tasti As New List(Of Button)({v006._btn1, v006._btn2, v006._btn3})
                       If Not inizioNegativo Then tasti.Insert(0, v006._btnNegativo)
                       For Each tasto As Button In tasti
                           tasto.PerformClick()
                       Next
                       display.Add(v006._lblDisplay.Text)
                       valori.Add(v006.valore)
                       v006.Close()
                   Next
               End Sub)
        Assert.Equal({"-1,23", "-1,23"}, display.ToArray())
        Assert.Equal({-1.23D, -1.23D}, valori.ToArray())
    End Sub

End Class
