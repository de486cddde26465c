Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Windows.Forms
Imports AzzurraReader
Imports Retail

''' <summary>
''' The screens' events (A062's exchange rates, A187's fulfilled quantities, B064's low levels, B040's
''' area dates), run from their screens as the user does (click, type, choose),
''' against stubs/SqlServerStandIn on a data folder of the test's own, the CKeeperLibV2 stand-in
''' and the Azzurra reader stand-in. A131's free-number list is in SweepdocTests.
''' </summary>
Public Class EventsTests
    Inherits Banco

    Public Overrides Sub Dispose()
        Operatore._permessi = New Operatore._tipologiaOperatore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A062 in the running program, started behind the licence check as
    ''' A010AzzurraTests starts it: ANAGRAFICHE, its secondary registries (A10) and D03 open the
    ''' currencies screen and grey D03; an exchange rate that is no number is refused, a good one is
    ''' saved with the next progressive id; closing the screen gives D03 back.
    ''' </summary>
    <Fact>
    Public Sub Valute_DalPulsanteD03_SalvataLaValuta()
        Installa()
        ScriviRisposte("SP_SELECT_PROGID_VALUTE", "{""output"":{""@progid"":4}}", "SP_INSERT_DIVISE", "{""rowsAffected"":1}")
        Dim d03Spento As Boolean, d03Riacceso As Boolean, avvisi As Integer
        Dim messaggi As List(Of String) = Programma(
            Function(principale, passo)
                Dim valute As A062_Valute = Schermo(Of A062_Valute)()
                Select Case passo
                    Case 1
                        ' those of the main window's start are not this job's
                        avvisi = _messaggi.Count
                        Percorso(principale, A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, "D03")
                    Case 2
                        d03Spento = Not principale(A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, A010_Principale.PulsantiPanDin.Pulsante_03)
                        valute._txtDivisa.Text = "DOLLARO USA"
                        valute._txtCambio.Text = "uno"
                        valute._bnInserisce.PerformClick()
                    Case 3
                        valute._txtDivisa.Text = "DOLLARO USA"
                        valute._txtCambio.Text = "1,08"
                        valute._txtDivDiRiferimento.Text = "EURO"
                        valute._bnInserisce.PerformClick()
                    Case 4
                        valute.Close()
                    Case 5
                        d03Riacceso = principale(A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, A010_Principale.PulsantiPanDin.Pulsante_03)
                        Return False
                End Select
                Return True
            End Function)

        Assert.True(d03Spento, "D03 greyed while A062 is open")
        Assert.True(d03Riacceso, "D03 back once A062 closed")
        Assert.Equal({Localizzazione._DG("00700506")}, messaggi.Skip(avvisi).ToArray())
        Dim inserita As String = Chiamate("SP_INSERT_DIVISE").Single()
        Assert.Contains("""name"":""@progid"",""type"":""nchar(8)"",""out"":false,""value"":""4", inserita)
        Assert.Contains("""name"":""@divisa"",""type"":""nvarchar(11)"",""out"":false,""value"":""DOLLARO USA""", inserita)
        Assert.Contains("""name"":""@cambio"",""type"":""float"",""out"":false,""value"":1.08", inserita)
        Assert.Contains("""name"":""@count"",""type"":""int"",""out"":false,""value"":4", Chiamate("SP_INSERT_CONTATOREDIVISE").Single())
    End Sub

    ''' <summary>
    ''' A062, a loaded currency saved again: the update that reports its one row is taken as done,
    ''' with no error, and the form goes back to inserting.
    ''' </summary>
    <Fact>
    Public Sub Valute_AggiornamentoDiUnaRiga_Riuscito()
        ' the save button's caption names the update mode through the dictionary, loaded as the start loads it
        Libreria_Impostazioni._VG_linguaRoot = Path.Combine(Radice("003_Retail/install/LINGUA/ITA.xml"), "003_Retail", "install", "LINGUA", "ITA.xml")
        Localizzazione.CaricoDizionarioLocalizzazione()
        AvviaServer("SP_UPDATE_DIVISE", "{""rowsAffected"":1}")
        Dim testo As String = ""
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using valute As New A062_Valute(Nothing, Nothing, 0, 0)
                    valute.Show()
                    valute.Valuta = New _Strutture.Valute With {.codice = "USD", .divisa = "DOLLARO USA", .cambio = "1,08", .divisariferimento = "EURO", .image = ""}
                    valute._bnInserisce.PerformClick()
                    testo = valute._bnInserisce.Text
                End Using
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal(Localizzazione._DG("00700515"), testo)
        Assert.Equal("""DOLLARO USA""", Valore(Chiamate("SP_UPDATE_DIVISE").Single(), "@divisa"))
    End Sub

    ''' <summary>
    ''' A187, a received order's lines: typing a new fulfilled quantity into a
    ''' QTAEVASA cell saves it for the row's IDRIGA and marks the row UPDATED; a save the database
    ''' refuses (@esito false) puts the old quantity back and leaves the row unmarked. The
    ''' 'partial lines' filter reloads the order with @tipo 1.
    ''' </summary>
    <Fact>
    Public Sub OrdiniRicevuti_QuantitaEvasa_SalvataORipristinata()
        AvviaServer("SP_MULTIAZ_SELECT_ORDINI_FOR_PERIFERICO", Tabella("IDRIGA:bigint|CODICE|DENOMINAZIONE|CODUNITA|QTARICHIESTA:decimal(18,9)|QTAEVASA:decimal(18,9)|QTADAEVADERE:decimal(18,9)|GIACENZA:decimal(18,9)|UPDATED:bit",
                                                               "101,""A001"",""ACQUA"",""PZ"",10,6,4,50,false", "102,""A002"",""PANE"",""PZ"",5,0,5,20,false"),
                    "SP_MULTIAZ_UPDATE_ORDINI_RICEVUTI_DA_CENTRALE", "{""output"":{""@esito"":true}}")
        Dim dopo As New List(Of Object)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a187 As New A187_MultiAzOrdiniRicevuti(Nothing, Nothing, 0, 0)
                    ' what choosing the order sets
                    GetType(A187_MultiAzOrdiniRicevuti).GetField("_codiceOrdine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(a187, "ORD1")
                    a187._dgv_lista.Handle.ToString()
                    a187._rb_parzialirighe.Checked = True
                    Assert.Equal(2, a187._dgv_lista.Rows.Count)

                    For Each modifica In {New With {.riga = 0, .testo = "7,5"}, New With {.riga = 1, .testo = "3"}}
                        If modifica.riga = 1 Then ScriviRisposte("SP_MULTIAZ_UPDATE_ORDINI_RICEVUTI_DA_CENTRALE", "{""output"":{""@esito"":false}}")
                        a187._dgv_lista.CurrentCell = a187._dgv_lista.Item("QTAEVASA", modifica.riga)
                        Assert.True(a187._dgv_lista.BeginEdit(True))
                        a187._dgv_lista.EditingControl.Text = modifica.testo
                        a187._dgv_lista.EndEdit()
                        dopo.Add(a187._dgv_lista.Item("QTAEVASA", modifica.riga).Value)
                        dopo.Add(a187._dgv_lista.Item("UPDATED", modifica.riga).Value)
                    Next
                End Using
            End Sub)
        Assert.Empty(messaggi)
        Assert.Contains("""name"":""@tipo"",""type"":""int"",""out"":false,""value"":1", Chiamate("SP_MULTIAZ_SELECT_ORDINI_FOR_PERIFERICO").Last())
        Dim salvate As String() = Chiamate("SP_MULTIAZ_UPDATE_ORDINI_RICEVUTI_DA_CENTRALE")
        Assert.Equal(2, salvate.Length)
        Assert.Contains("""name"":""@idriga"",""type"":""bigint"",""out"":false,""value"":101", salvate(0))
        Assert.Contains("""name"":""@qtaEvasa"",""type"":""decimal(18,9)"",""out"":false,""value"":7.5", salvate(0))
        Assert.Contains("""name"":""@idriga"",""type"":""bigint"",""out"":false,""value"":102", salvate(1))
        Assert.Equal(New Object() {7.5D, True, 0D, False}, dopo.ToArray())
    End Sub

    ''' <summary>
    ''' B064 from the main window's button (mode 1): a note's low level typed above
    ''' its maximum (50 on the stand-in) is set at the maximum; a coin's low level sets the one
    ''' level all coins share. Each shows on the labels and in the event list.
    ''' </summary>
    <Fact>
    Public Sub CashKeeper_LivelloMinimo_NonOltreIlMassimo()
        Operatore._permessi.CASHKEEPER_CONFIGURAZIONI = True
        Dim minimi As New List(Of String)
        Dim eventi As String() = Nothing
        Assert.Empty(SchermoCashKeeper(Sub(form)
                                           Evento(form._lbl_02000_MIN, "OnClick", EventArgs.Empty)
                                           Evento(form._lbl_00050_MIN, "OnClick", EventArgs.Empty)
                                           minimi.AddRange({form._lbl_02000_MAX.Text, form._lbl_02000_MIN.Text, form._lbl_00002_MIN.Text, form._lbl_00200_MIN.Text})
                                           eventi = form._lsbTEST.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
                                       End Sub, "75", "3"))
        Assert.Equal({"50", "50", "3", "3"}, minimi.ToArray())
        Assert.Contains("ESITO SET LOW LEVEL NOTE 2000 TO 50: True", eventi)
        Assert.Contains("SET COIN LOW LEVEL TO 3", eventi)
        Assert.Contains("SetLowLevelNotes 2000 50", File.ReadAllLines(Path.Combine(_dati, "ckeeper.log")).Select(Function(r) r.Substring(r.IndexOf(" "c) + 1)))
    End Sub

    ''' <summary>
    ''' B064 from the main window's button (mode 1): the 100 and 200 euro notes' labels set their
    ''' levels as the other notes' do: the maximum of the 100 euro note, the low level of the 200.
    ''' </summary>
    <Fact>
    Public Sub CashKeeper_LivelliDelleBanconoteDa100E200()
        Operatore._permessi.CASHKEEPER_CONFIGURAZIONI = True
        Dim livelli As New List(Of String)
        Dim eventi As String() = Nothing
        Assert.Empty(SchermoCashKeeper(Sub(form)
                                           Evento(form._lbl_10000_MAX, "OnClick", EventArgs.Empty)
                                           Evento(form._lbl_20000_MIN, "OnClick", EventArgs.Empty)
                                           livelli.AddRange({form._lbl_10000_MAX.Text, form._lbl_20000_MIN.Text})
                                           eventi = form._lsbTEST.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
                                       End Sub, "30", "4"))
        Assert.Equal({"30", "4"}, livelli.ToArray())
        Assert.Contains("ESITO SET MAX LEVEL 10000 TO 30: True", eventi)
        Assert.Contains("ESITO SET LOW LEVEL NOTE 20000 TO 4: True", eventi)
    End Sub

    ''' <summary>
    ''' B040 on a card of the Azzurra reader stand-in (see AzzurraReaderTests for LD_PRELOAD):
    ''' an area valid 1/3/2025-31/12/2025; a start chosen in 2026 carries the end along,
    ''' an end chosen back in 2025 pulls the start with it, so the start never follows the end. The
    ''' area written holds the dates chosen.
    ''' </summary>
    <Fact>
    Public Sub Azzurra_DateDellArea_DalMaiDopoAl()
        Const PORTA As Integer = 87
        Dim cartellaDiPrima As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = _dati
        StandInAzzurraReader.CardFile = Nothing
        StandInAzzurraReader.Start("COM" & PORTA)
        Dim carta As New StandInAzzurraCard(False)
        ' sub-areas 9 and 1, 8; from 1/3/2025 to 31/12/2025; 300 accesses, 10 a day; checksum
        carta.Areas(2) = Enumerable.Range(0, 14).Select(Function(i) Convert.ToByte("018100022542801BB743012C0AAC".Substring(i * 2, 2), 16)).ToArray()
        StandInAzzurraReader.Insert(carta)
        Dim date_ As New List(Of String)
        Dim anni As New Queue(Of String)({"_btnAnno3", "_btnAnno1"})
        Try
            Dim messaggi = Esegui(
                Sub()
                    Dim principale As A010_Principale = CType(FormatterServices.GetUninitializedObject(GetType(A010_Principale)), A010_Principale)
                    GC.SuppressFinalize(principale)
                    Using lettore As New DISPOSITIVO_GQ8CardsReader(PORTA, 20, True)
                        Dim vista As Boolean = False
                        AddHandler lettore.cartaAggiunta, Sub(c, v) vista = True
                        Attendi(Function() vista, 5)
                        principale._AZZURRA_Device = lettore
                        Using dialogo As New B040_DispositivoAzzurra(principale, Nothing, 0D, 0D)
                            dialogo.Show()
                            dialogo._rdbAREA_2.Checked = True
                            Evento(dialogo._lblValidaDal, "OnClick", EventArgs.Empty)
                            date_.AddRange({dialogo._lblValidaDal.Text, dialogo._lblFinoAl.Text})
                            Evento(dialogo._lblFinoAl, "OnClick", EventArgs.Empty)
                            date_.AddRange({dialogo._lblValidaDal.Text, dialogo._lblFinoAl.Text})
                            dialogo._btnScriviArea.PerformClick()
                        End Using
                    End Using
                End Sub,
                altre:=Sub(f)
                           ' the date selector: the year button, then confirm
                           If TypeOf f Is V025_CommonDataSelector Then
                               Dim selettore As V025_CommonDataSelector = CType(f, V025_CommonDataSelector)
                               CType(selettore.Controls.Find(anni.Dequeue(), True)(0), Button).PerformClick()
                               selettore._bnConferma.PerformClick()
                           End If
                       End Sub)
            Assert.Equal({"Scrittura eseguita correttamente."}, messaggi.ToArray())
        Finally
            StandInAzzurraReader.Remove()
            Environment.CurrentDirectory = cartellaDiPrima
        End Try
        Dim marzo2025 As String = F_Data.GetDataStandard(#3/1/2025#, 2), marzo2026 As String = F_Data.GetDataStandard(#3/1/2026#, 2)
        Assert.Equal({marzo2026, marzo2026, marzo2025, marzo2025}, date_.ToArray())
        ' the sub-areas, then 1/3/2025 as the card held it, twice
        Assert.Equal("0181" & "00022542" & "00022542", String.Concat(carta.Area(2).Take(10).Select(Function(b) b.ToString("X2"))))
    End Sub

End Class
