Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The cash machines, card readers, fiscal printers and displays that the other device
''' tests leave out, each from its own screen or driver class against its stand-in in
''' stubs/DeviceStandIns (started on a folder, port or pseudo-terminal of the test's own).
''' </summary>
Public Class CashDevicesTests
    Inherits Banco

    Private _lineaSeriale As String

    Public Overrides Sub Dispose()
        If _lineaSeriale IsNot Nothing AndAlso File.Exists(_lineaSeriale) Then File.Delete(_lineaSeriale)
        MyBase.Dispose()
    End Sub

    ''' <summary>Starts stubs/DeviceStandIns in the mode given on a port, path or folder; returns the line it prints once ready.</summary>
    Private Function AvviaDispositivo(ByVal modo As String, ByVal bersaglio As String, Optional ByVal opzioni As String = "") As String
        Return AvviaStandInDispositivo(modo, Giornale(), opzioni, bersaglio)
    End Function

    Private Function Giornale() As String
        Return Path.Combine(_dati, "device-journal.jsonl")
    End Function

    ''' <summary>The stand-in's journal lines, waiting up to ten seconds for one that holds the text.</summary>
    Private Function RigheDispositivo(Optional ByVal attesa As String = Nothing) As String()
        Dim fine As Date = Now.AddSeconds(10)
        Dim righe As String() = New String() {}
        Do
            If File.Exists(Giornale()) Then
                Using lettore As New StreamReader(New FileStream(Giornale(), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    righe = lettore.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                End Using
            End If
            If attesa Is Nothing OrElse righe.Any(Function(r) r.Contains(attesa)) Then Return righe
            Threading.Thread.Sleep(100)
        Loop While Now < fine
        Return righe
    End Function

    ''' <summary>A receipt as the bill's close keeps it while a cash machine works: only its device triggers are read.</summary>
    Private Shared Function Scontrino() As A012_Scontrino
        Dim s As A012_Scontrino = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(A012_Scontrino)), A012_Scontrino)
        GC.SuppressFinalize(s)
        Return s
    End Function

    ''' <summary>
    ''' CashMatic as the bill's close drives it for 12,50 in cash: the amount written encoded to
    ''' subtotale.txt, B051 waits for the machine's pagato.txt and hands the amount to the receipt;
    ''' B052, the main window's drawer screen, then shows the machine's levels with the pieces taken.
    ''' A payout larger than the cash held is paid in part and the rest reported.
    ''' </summary>
    <Fact>
    Public Sub CashMatic_PagamentoDelloScontrinoELivelli()
        Dim cartella As String = Path.Combine(_dati, "Cashmatic") & Path.DirectorySeparatorChar
        AvviaDispositivo("cashmatic", cartella)
        _VG_CASHMATIC_path = cartella
        Dim s As A012_Scontrino = Scontrino()
        s._trigger_TransazioneCASHMATICAperta = True
        Dim pagato As String = "", banconote10 As String = "", totale As String = ""
        Dim messaggi = Esegui(Sub()
                                  File.WriteAllText(_VG_CASHMATIC_path & "subtotale.txt", DISPOSITIVO_CASHMATIC.Encode("000001250"))
                                  Using form As New B051_DispositivoCashMatic(s, Nothing, 0, 0, True, "1250")
                                      form.ShowDialog()
                                      pagato = form._lblTotalePagatoErogato.Text
                                  End Using
                                  Using form As New B052_DispositivoCashMaticCassetto(Nothing, Nothing, 0D, 0D)
                                      AddHandler form.Shown, Sub()
                                                                 Dim prima As String = form._lbl_10E.Text
                                                                 Attendi(Function() form._lbl_10E.Text <> prima)
                                                                 banconote10 = form._lbl_10E.Text
                                                                 totale = form._lblTotale.Text
                                                                 form.Close()
                                                             End Sub
                                      form.ShowDialog()
                                  End Using
                              End Sub)
        Assert.Empty(messaggi)
        Assert.False(s._trigger_TransazioneCASHMATICAperta)
        ' the mistake: a payout of 2000,00, more than the machine holds, is paid in part and the rest reported
        s._trigger_TransazioneCASHMATICAperta = True
        Dim avvisi = Esegui(Sub()
                                File.WriteAllText(_VG_CASHMATIC_path & "subtotale.txt", DISPOSITIVO_CASHMATIC.Encode("-000200000"))
                                Using form As New B051_DispositivoCashMatic(s, Nothing, 0, 0, False, "200000")
                                    form.ShowDialog()
                                End Using
                            End Sub)
        Assert.Equal({"Importo non erogato per " & Format(93.5D, "0.00") & " €"}, avvisi.ToArray())
        Assert.False(s._trigger_TransazioneCASHMATICAperta)
        Assert.Equal(12.5D, s._trigger_TransazioneCASHMATICContanteDepositato)
        Assert.Equal(Format(12.5D, "0.00"), pagato)
        ' 20 notes of 10 to start with, and one more for the 12,50 taken
        Assert.Equal("x21", banconote10)
        Assert.Equal(Format(1906.5D, "0.00"), totale)
        Assert.Contains(RigheDispositivo("pagato 1250"), Function(r) r.Contains("""received"":""000001250""") AndAlso r.Contains("pagato 1250"))
    End Sub

    ''' <summary>
    ''' CashMatic's pagato.txt read while the machine has made it but not yet written the amount:
    ''' B051 reads it again on its next check and hands the 12,50 paid to the receipt.
    ''' </summary>
    <Fact>
    Public Sub CashMatic_PagatoAncoraVuotoRiletto()
        Dim cartella As String = Path.Combine(_dati, "Cashmatic") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        _VG_CASHMATIC_path = cartella
        Dim s As A012_Scontrino = Scontrino()
        s._trigger_TransazioneCASHMATICAperta = True
        Dim messaggi = Esegui(Sub()
                                  File.WriteAllText(cartella & "pagato.txt", "")
                                  Using form As New B051_DispositivoCashMatic(s, Nothing, 0, 0, True, "1250")
                                      AddHandler form.Shown, Sub()
                                                                 ' a few checks see the empty file, then the machine writes the amount
                                                                 Attendi(Function() False, 2)
                                                                 File.WriteAllText(cartella & "pagato.txt", DISPOSITIVO_CASHMATIC.Encode("000001250"))
                                                                 Attendi(Function() Not form.Visible, 5)
                                                                 If form.Visible Then form.Close()
                                                             End Sub
                                      form.ShowDialog()
                                  End Using
                              End Sub)
        Assert.Empty(messaggi)
        Assert.False(s._trigger_TransazioneCASHMATICAperta)
        Assert.Equal(12.5D, s._trigger_TransazioneCASHMATICContanteDepositato)
    End Sub

    ''' <summary>
    ''' MisterUp as the bill's close opens it for 12,50 in cash: B057 writes I12.50 to ingresso.txt,
    ''' reads the machine's uscita.txt, logs the deposit as an event and hands the amount taken to the
    ''' receipt. A payment of 1000,00 or more is refused.
    ''' </summary>
    <Fact>
    Public Sub MisterUp_PagamentoDelloScontrino()
        Dim cartella As String = Path.Combine(_dati, "MisterUp") & Path.DirectorySeparatorChar
        _VG_mainRoot = _dati & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Path.Combine(_dati, "Configs"))
        _VG_MISTERUP_port = cartella
        AvviaServer()
        AvviaDispositivo("misterup", cartella)
        Dim s As A012_Scontrino = Scontrino()
        s._trigger_TransazioneMISTERUPAperta = True
        Dim pagato As String = ""
        Dim messaggi = Esegui(Sub()
                                  Using form As New B057_DispositivoMisterUp(s, Nothing, 0, 0, 1250)
                                      form.ShowDialog()
                                      pagato = form._lblTotalePagatoErogato.Text
                                  End Using
                              End Sub)
        Assert.Empty(messaggi)
        Assert.False(s._trigger_TransazioneMISTERUPAperta)
        Assert.Equal(12.5D, s._trigger_TransazioneMISTERUPContanteDepositato)
        Assert.Equal("012,50", pagato)
        Assert.Contains(RigheDispositivo("I12.50"), Function(r) r.Contains("""received"":""I12.50\r\n"""))
        ' the amount taken is logged as the receipt's event 590
        Assert.Contains(Chiamate("SP_EVENTI_SQL_INSERT"), Function(r) r.Contains("Deposito aggiornato"))

        ' the mistake: more than the five digits of the machine's amount field (999,99) is refused
        messaggi = Esegui(Sub()
                              Using form As New B057_DispositivoMisterUp(s, Nothing, 0, 0, 100000)
                                  If Not form.IsDisposed Then form.ShowDialog()
                              End Using
                          End Sub)
        Assert.Contains(messaggi, Function(m) m.Contains("Pagamento superiore a 999.99€ non consentito."))
    End Sub

    ''' <summary>
    ''' MisterUp's window closed by the cashier while the machine still takes the 12,50: the window
    ''' stays open until the machine's reply, which hands the amount taken to the receipt.
    ''' </summary>
    <Fact>
    Public Sub MisterUp_ChiusoDuranteLaTransazione()
        Dim cartella As String = Path.Combine(_dati, "MisterUp") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        _VG_mainRoot = _dati & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Path.Combine(_dati, "Configs"))
        _VG_MISTERUP_port = cartella
        AvviaServer()
        Dim s As A012_Scontrino = Scontrino()
        s._trigger_TransazioneMISTERUPAperta = True
        Dim messaggi = Esegui(Sub()
                                  Using form As New B057_DispositivoMisterUp(s, Nothing, 0, 0, 1250)
                                      ' the machine answers a second after the cashier's close
                                      Dim macchina As New Timer With {.Interval = 1000}
                                      AddHandler macchina.Tick, Sub()
                                                                    macchina.Stop()
                                                                    File.WriteAllText(cartella & "uscita.txt", "I012.50" & vbCrLf & "I000.00" & vbCrLf & "E000.00" & vbCrLf)
                                                                End Sub
                                      AddHandler form.Shown, Sub()
                                                                 macchina.Start()
                                                                 form.Close()
                                                             End Sub
                                      form.ShowDialog()
                                      macchina.Dispose()
                                  End Using
                              End Sub)
        Assert.Empty(messaggi)
        Assert.False(s._trigger_TransazioneMISTERUPAperta)
        Assert.Equal(12.5D, s._trigger_TransazioneMISTERUPContanteDepositato)
    End Sub

    ''' <summary>
    ''' The Mifare reader on its serial line (the stand-in's pseudo-terminal at COM44) as the main
    ''' window keeps it (A010_Principale's MifareForMeClass): a card held to it comes out of
    ''' DISPOSITIVO_MifareForMe's scan as its 12-character code, the frame's start and end taken off.
    ''' </summary>
    <Fact>
    Public Sub Mifare_LaCartaAvvicinataArrivaAllaScansione()
        _lineaSeriale = Path.Combine(Environment.CurrentDirectory, "COM44")
        Dim carte As String = Path.Combine(_dati, "carte.txt")
        AvviaDispositivo("mifare", _lineaSeriale, "--cards """ & carte & """")
        Dim lette As New List(Of String)
        Dim messaggi = Esegui(Sub()
                                  Dim lettore As New DISPOSITIVO_MifareForMe(100, 44)
                                  AddHandler lettore.cartaAggiunta, Sub(codice) lette.Add(codice)
                                  ' one card held to the reader, then another
                                  File.WriteAllText(carte, "AB1234567890" & vbLf)
                                  Attendi(Function() lette.Count = 1)
                                  File.AppendAllText(carte, "000000000042" & vbLf)
                                  Attendi(Function() lette.Count = 2)
                                  lettore.DISCONNETTI()
                              End Sub)
        Assert.Empty(messaggi)
        Assert.Equal({"AB1234567890", "000000000042"}, lette.ToArray())
    End Sub

    ''' <summary>
    ''' The CALLANIA money card as the main window keeps it (_CALLANIA_Device, started with the
    ''' PELRALIN provider and database) on the stand-in card reader: the installation's codes are read
    ''' from the settings, a blank card is announced, loaded with 20,00 for customer C007 and, read
    ''' again, announced as that customer's fidelity card with its balance. Paying with a fidelity card
    ''' is refused.
    ''' </summary>
    <Fact>
    Public Sub Callania_CartaVergineCaricataERiletta()
        AvviaServer("SELECT.SYSTEMSETTINGS", "{""results"":[{""columns"":[""SystemSettingEntry:nvarchar(50) key"",""SystemSettingValue:nvarchar(255)""],""rows"":[[""PlantCode"",""1234567""],[""PlantFinal"",""0001""],[""CardsCounter"",""41""]]}]}",
                    "SELECT.CUSTOMERS", "{""results"":[{""columns"":[""CustomerID:int identity key"",""CustomerCode:nvarchar(20)"",""Surname:nvarchar(50)"",""FirstName:nvarchar(50)"",""Enabled:bit""],""rows"":[[7,""C007"",""Rossi"",""Anna"",true]]}]}",
                    "SELECT.CARDS", "{""results"":[{""columns"":[""CardID:int key"",""CardTypology:int"",""Enabled:bit"",""Blacklisted:bit"",""ExpireDate:datetime"",""CustomerID:int"",""UserID:int"",""PreloadedAmount:decimal(18,2)"",""MaxMontlyAmount:decimal(18,2)"",""MaxAmountAvailable:decimal(18,2)"",""Amount:decimal(18,2)"",""Caution:decimal(18,2)"",""TableNumber:nvarchar(20)"",""PlantFinal:nvarchar(4) key""]}]}",
                    "SELECT.AMOUNTSMOVEMENTS", "{""results"":[{""columns"":[""AmountsMovementID:int identity key"",""MovementDate:datetime"",""DispenserCode:smallint"",""PlantFinal:nvarchar(4)"",""TapPosition:smallint"",""CardID:int"",""CardTypology:int"",""CardPlantFinal:nvarchar(4)"",""Amount:decimal(18,2)"",""Volume:int"",""Reason:int"",""WineID:int"",""Note:nvarchar(255)"",""BottleTransactionID:int"",""Cost:decimal(18,2)""]}]}",
                    "SELECT", "{""results"":[{""columns"":[""ID:numeric(38,0)""],""rows"":[[501]]}]}")
        NormeNo.StandInReader.Remove()
        Dim eventi As New List(Of String), saldo As Double, tipo As EldeRa.CardType
        Dim messaggi = Esegui(Sub()
                                  Using carte As New DISPOSITIVO_CALLANIACardManager
                                      AddHandler carte.CALLANIA_CartaVergineInserita, Sub() eventi.Add("vergine")
                                      AddHandler carte.CALLANIA_CartaInserita, Sub(barcode) eventi.Add("carta " & barcode)
                                      AddHandler carte.CALLANIA_CartaRimossa, Sub() eventi.Add("rimossa")
                                      AddHandler carte.CALLANIA_Messaggio, Sub(m) eventi.Add("messaggio " & m)
                                      AddHandler carte.CALLANIA_Errore, Sub(m) eventi.Add("errore " & m)
                                      carte.Inizializza("System.Data.SqlClient", GestioneDB.CNS)
                                      ' a blank card as they are handed out: access code 00 00 00
                                      NormeNo.StandInReader.Insert(New NormeNo.StandInCard(NormeNo.StandInCardKind.SLE4442) With {.Code = New Byte(2) {}})
                                      Attendi(Function() eventi.Contains("vergine"))
                                      carte.SCRIVICARTAFIDELITY(20, "C007")
                                      Attendi(Function() eventi.Any(Function(e) e.StartsWith("carta")))
                                      saldo = carte.CartaSaldoAttuale
                                      tipo = carte.CartaTipo
                                      carte.PAGACARTA(0, 5)
                                      NormeNo.StandInReader.Remove()
                                      Attendi(Function() eventi.Contains("rimossa"))
                                  End Using
                              End Sub)
        Assert.Empty(messaggi)
        Assert.Equal({"vergine", "carta C007", "messaggio Non consentito.", "rimossa"}, eventi.ToArray())
        Assert.Equal(20.0, saldo)
        Assert.Equal(EldeRa.CardType.FidelityCard, tipo)
        ' the card is recorded in PELRALIN's Cards table
        Assert.Contains(File.ReadAllLines(Path.Combine(_dati, "journal.jsonl")), Function(r) r.IndexOf("""key"":""INSERT.Cards""", StringComparison.OrdinalIgnoreCase) >= 0)
    End Sub

    ''' <summary>
    ''' The CALLANIA money card started a second time (Inizializza again on the same device): the
    ''' first start is stopped, so a blank card put on the reader is announced once.
    ''' </summary>
    <Fact>
    Public Sub Callania_SecondoAvvioAnnunciaLaCartaUnaVolta()
        AvviaServer("SELECT.SYSTEMSETTINGS", "{""results"":[{""columns"":[""SystemSettingEntry:nvarchar(50) key"",""SystemSettingValue:nvarchar(255)""],""rows"":[[""PlantCode"",""1234567""],[""PlantFinal"",""0001""]]}]}")
        NormeNo.StandInReader.Remove()
        Dim eventi As New List(Of String)
        Dim messaggi = Esegui(Sub()
                                  Using carte As New DISPOSITIVO_CALLANIACardManager
                                      AddHandler carte.CALLANIA_CartaVergineInserita, Sub() eventi.Add("vergine")
                                      carte.Inizializza("System.Data.SqlClient", GestioneDB.CNS)
                                      carte.Inizializza("System.Data.SqlClient", GestioneDB.CNS)
                                      NormeNo.StandInReader.Insert(New NormeNo.StandInCard(NormeNo.StandInCardKind.SLE4442) With {.Code = New Byte(2) {}})
                                      Attendi(Function() eventi.Count > 1, 3)
                                      NormeNo.StandInReader.Remove()
                                  End Using
                              End Sub)
        Assert.Empty(messaggi)
        Assert.Equal({"vergine"}, eventi.ToArray())
    End Sub

    ''' <summary>
    ''' Glory as the bill's close opens it for a sale of 12,50 (CTRLREMOTO_GLORYCashEVO, mode 0): after
    ''' the status and the event registration (the program listens on 55561) the screen starts the
    ''' cash-in, sends the sale's total and asks the change operation; the machine's events report
    ''' the 12,50 put in, and once the change completes the receipt gets the cash taken and its
    ''' cash transaction is closed.
    ''' </summary>
    <Fact>
    Public Sub Glory_VenditaDelloScontrino()
        Dim riga As String = AvviaDispositivo("glory", "0")
        _VG_GLORYCashEVO_WebServiceURL = "http://127.0.0.1:" & riga.Substring(riga.LastIndexOf(":"c) + 1) & "/axis2/services/BrueBoxService"
        _VG_GLORYCashEVO_ApplicationMode = "127.0.0.1"
        _VG_GLORYCashEVO_PrinterName = ""
        Dim s As A012_Scontrino = Scontrino()
        Dim campo = Function(nome As String) GetType(A012_Scontrino).GetField(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' the bill of 12,50 being closed: account 1
        campo("_TOTCONTO").SetValue(s, 12.5D)
        campo("___idCA").SetValue(s, 1L)
        Dim conti As Array = Array.CreateInstance(campo("_matriceConti").FieldType.GetElementType(), 2)
        campo("_matriceConti").SetValue(s, conti)
        s._trigger_TransazioneGLORYCASHEVOAperta = True
        Dim stato As Integer, deposito As String = ""
        Dim messaggi = Esegui(Sub()
                                  Dim form As New B060_DispositivoGloryCashEVO(s, Nothing, 0D, 0D, A012_Scontrino.CTRLREMOTO_GLORYCashEVO_OperationTypeClass.VendSale, 1250)
                                  ' the web service's replies come back on this window's thread
                                  Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
                                  Threading.SynchronizationContext.SetSynchronizationContext(New ContestoDellaFinestra(form))
                                  form.Show()
                                  Attendi(Function() Not s._trigger_TransazioneGLORYCASHEVOAperta AndAlso Not form.Visible, 20)
                                  stato = form.statoController
                                  deposito = form._lblDEPOSITO.Text
                                  Dim ascolto = CType(GetType(B060_DispositivoGloryCashEVO).GetField("_threadASCOLTO", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Threading.Thread)
                                  ascolto.Abort()
                                  Attendi(Function() Not ascolto.IsAlive, 5)
                                  Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = True
                              End Sub)
        Assert.Empty(messaggi)
        Assert.False(s._trigger_TransazioneGLORYCASHEVOAperta)
        ' the sale done, the screen goes back to management (mode 1) at IDLE
        Assert.Equal(11, stato)
        Assert.Equal(Format(12.5D, "#,##0.00"), deposito)
        Dim conto As Object = conti.GetValue(1)
        Assert.Equal(12.5D, CDec(conto.GetType().GetField("contanteConto").GetValue(conto)))
        Assert.Equal(0D, CDec(conto.GetType().GetField("restoConto").GetValue(conto)))
        Dim righe = RigheDispositivo("<ChangeRequest")
        Assert.Contains(righe, Function(r) r.Contains("<StartCashinRequest"))
        Assert.Contains(righe, Function(r) r.Contains("<RefreshSalesTotalRequest") AndAlso r.Contains("<Amount>1250</Amount>"))
        Assert.Contains(righe, Function(r) r.Contains("<ChangeRequest") AndAlso r.Contains("<Amount>1250</Amount>"))
        Assert.Contains(righe, Function(r) r.Contains("<Status>4</Status><Amount>1250</Amount>"))
    End Sub

    ''' <summary>
    ''' Runs the program with the Glory machine's stand-in (with the options given): the main window's
    ''' cash button opens B060 for the machine's management, handed every 200 ms, while its
    ''' controller waits (11), to 'passo' until that gives True; then B060's event listener is
    ''' stopped and B060 left. The other windows go to 'altre'. Returns the boxes' texts.
    ''' </summary>
    Private Function ProgrammaGlory(ByVal opzioni As String, ByVal passo As Func(Of B060_DispositivoGloryCashEVO, Boolean), ByVal altre As Action(Of Form),
                                    Optional ByVal tastierino As Queue(Of String) = Nothing) As List(Of String)
        Dim riga As String = AvviaDispositivo("glory", "0", opzioni)
        Dim messaggi = Programma(
            Function(principale, n)
                Chiama(principale, "_pbp_X12_ClickPlus", principale._pbp_X12, EventArgs.Empty, False)
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is B060_DispositivoGloryCashEVO Then
                    Dim b060 = CType(f, B060_DispositivoGloryCashEVO)
                    Dim passi As New Timer With {.Interval = 200}
                    AddHandler passi.Tick, Sub()
                                               If b060.statoController <> 11 OrElse Not passo(b060) Then Exit Sub
                                               passi.Dispose()
                                               ' the event listener lives as long as the program; here it is stopped while B060 still answers its trace calls
                                               Dim ascolto = CType(GetType(B060_DispositivoGloryCashEVO).GetField("_threadASCOLTO", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(b060), Threading.Thread)
                                               ascolto.Abort()
                                               Attendi(Function() Not ascolto.IsAlive, 5)
                                               b060._btnAnnulla.PerformClick()
                                           End Sub
                    passi.Start()
                Else
                    altre(f)
                End If
            End Sub, tastierino:=tastierino,
            impostazioni:={"//GLORYCashEVO_state", "True", "//GLORYCashEVO_PrinterName", "",
                           "//GLORYCashEVO_WebServiceURL", "http://127.0.0.1:" & riga.Substring(riga.LastIndexOf(":"c) + 1) & "/axis2/services/BrueBoxService"})
        _VG_GLORYCashEVO_state = False
        Return messaggi
    End Function

    ''' <summary>
    ''' The withdrawals from the running program: once B060 is IDLE its detailed withdrawal opens
    ''' B061 with the pieces held, two 5 euro notes taken there and confirmed are paid out by the
    ''' machine (Cashout), and B060 shows the levels read again; then a withdrawal of 7,50 typed on
    ''' B060 is asked as a change of -750, which the machine pays from its pieces (a 5 euro note, a
    ''' 2 euro and a 50 cent coin), and B060 shows those levels.
    ''' </summary>
    <Fact>
    Public Sub Glory_PrelievoDettagliatoDaB061()
        Dim disponibili As String = "", pezzi500 As String = "", pezzi As String = ""
        Dim messaggi = ProgrammaGlory("",
            Function(b060)
                If b060._guidance <> "IDLE" OrElse b060._lblCount_00500.Text = "" Then Return False
                If disponibili = "" Then
                    disponibili = b060._lblCount_00500.Text
                    b060._btnPrelievoDettagliato.PerformClick()
                ElseIf pezzi500 = "" AndAlso b060._lblCount_00500.Text <> disponibili Then
                    pezzi500 = b060._lblCount_00500.Text
                    b060._btnPrelievo.PerformClick()
                ElseIf pezzi500 <> "" AndAlso b060._lblCount_00500.Text <> pezzi500 Then
                    pezzi = String.Join(" ", {b060._lblCount_00500, b060._lblCount_00200, b060._lblCount_00050}.Select(Function(l) l.Text))
                    Return True
                End If
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is B061_DispositivoGloryCashEVO_Cambio Then
                    Dim b061 = CType(f, B061_DispositivoGloryCashEVO_Cambio)
                    b061._bnP_00500.PerformClick()
                    b061._bnP_00500.PerformClick()
                    b061._btnCONFERMA.PerformClick()
                End If
            End Sub, New Queue(Of String)({"7.5"}))
        ' each withdrawal's slip is printed once the machine has paid: no printer is set
        Assert.Equal({"Nessuna stampante impostata.", "Nessuna stampante impostata."}, messaggi)
        Assert.Equal("20", disponibili)
        Assert.Equal("18", pezzi500)
        Assert.Equal("17 49 49", pezzi)
        Assert.Contains(RigheDispositivo("<ChangeRequest"), Function(r) r.Contains("<ChangeRequest") AndAlso r.Contains("<Amount>-750</Amount>"))
        ' the machine is asked for those pieces only: value and pieces of each Denomination asked
        Dim cashout As String = RigheDispositivo("<CashoutRequest").Single(Function(r) r.Contains("<CashoutRequest"))
        Assert.Equal({"500 x 2"}, Text.RegularExpressions.Regex.Matches(cashout, "fv=\\""(\d+)\\""[^>]*><(?:\w+:)?Piece>([1-9]\d*)<").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value & " x " & m.Groups(2).Value).ToArray())
    End Sub

    ''' <summary>
    ''' B062, the recovery screen, from the running program: a deposit of 20,00 typed on B060 jams at
    ''' the machine (--fault 60), whose error event brings B062 with the error's code (hex) and the
    ''' URL of its recovery page (Mono's WebBrowser, which has no engine here, does not load it);
    ''' B062 closed, B060's reset sends the machine its Reset, after which it is IDLE again.
    ''' </summary>
    <Fact>
    Public Sub Glory_RipristinoDaB062()
        Dim codice As String = Nothing, passo As Integer = 0
        Dim messaggi = ProgrammaGlory("--fault 60",
            Function(b060)
                If passo = 0 AndAlso b060._guidance = "IDLE" AndAlso b060._lblCount_00500.Text <> "" Then
                    passo = 1
                    b060._btnDeposito.PerformClick()
                ElseIf passo = 1 AndAlso codice IsNot Nothing AndAlso b060._guidance = "ERROR" Then
                    passo = 2
                    b060._btnReset.PerformClick()
                Else
                    Return passo = 2 AndAlso b060._guidance = "IDLE"
                End If
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is B062_DispositivoGloryCashEVO_Ripristino Then
                    Dim b062 = CType(f, B062_DispositivoGloryCashEVO_Ripristino)
                    codice = b062._lblErrorCode.Text
                    b062._btnAnnulla.PerformClick()
                End If
            End Sub, New Queue(Of String)({"20"}))
        ' the error's slip (no printer set) and B060's reset question
        Assert.Equal({"Nessuna stampante impostata.", "Procedere con il RESET del dispositivo?"}, messaggi)
        ' error 60 shown as the program writes it
        Assert.Equal("003C", codice)
        Dim righe = RigheDispositivo("<ResetRequest")
        Assert.Contains(righe, Function(r) r.Contains("<ChangeRequest") AndAlso r.Contains("<Amount>2000</Amount>"))
        ' the machine is reset once its error has come
        Assert.InRange(Array.FindIndex(righe, Function(r) r.Contains("<eventError>")), 0, Array.FindIndex(righe, Function(r) r.Contains("<ResetRequest")) - 1)
    End Sub

    ''' <summary>
    ''' VNE AutomaticCash from the running program: the main window's cash button opens B068 for the
    ''' machine's management (mode 1), whose login carries the number of the operator logged in; a
    ''' cash-in of 12,50 typed on its keypad is asked of the machine and followed until completed,
    ''' after which the screen holds no pending payment and closes.
    ''' </summary>
    <Fact>
    Public Sub VNE_IncassoDallaGestione()
        Dim riga As String = AvviaDispositivo("vne", "0")
        Dim pendente As String = "", dopo As String = Nothing
        Dim messaggi = Programma(
            Function(principale, n)
                Chiama(principale, "_pbp_X12_ClickPlus", principale._pbp_X12, EventArgs.Empty, False)
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is B068_DispositivoVNEAutomaticCash Then
                    Dim b068 = CType(f, B068_DispositivoVNEAutomaticCash)
                    b068._btnCMD_01.PerformClick()
                    pendente = b068._txtPagamentoPendente.Text
                    Attendi(Function() b068._txtPagamentoPendente.Text = "")
                    dopo = b068._txtPagamentoPendente.Text
                    b068._btnAnnulla.PerformClick()
                End If
            End Sub, New Queue(Of String)({"12.5"}),
            {"//VNEAutomaticCash_Enable", "True", "//VNEAutomaticCash_PollingInterval", "500",
             "//VNEAutomaticCash_URL", "http://127.0.0.1:" & riga.Substring(riga.LastIndexOf(":"c) + 1) & "/selfcashapi"})
        Assert.Empty(messaggi)
        Assert.Equal("1", pendente)
        Assert.Equal("", dopo)
        Dim righe = RigheDispositivo()
        Assert.Contains(righe, Function(r) r.Contains("{\""tipo\"":40,\""opName\"":1}"))
        Assert.Contains(righe, Function(r) r.Contains("{\""tipo\"":1,\""importo\"":1250}"))
        Assert.Contains(righe, Function(r) r.Contains("{\""tipo\"":2,\""id\"":1}"))
    End Sub

    ''' <summary>
    ''' The workstation's device rows as the bill's close hands them to Plancia: one printer (its
    ''' model, port and folder), two articles (1,50 water, 2 x 1,20 coffee) paid 5,00 in cash.
    ''' </summary>
    Private Shared Function RigheDelDispositivo(ByVal misuratore As String, ByVal porta As Integer, ByVal percorso As String) As DataTable
        Dim tabella As New DataTable()
        For Each colonna As String In {"PORTA", "MISURATORE", "BAUD", "PARITA", "DATO", "STOP", "FLUSSO", "PERCORSO", "RULLO", "DISPLAYSIZE", "DISPLAYRIGHE",
                                       "VARIAZIONESUTOT", "TOTALESCONTRINO", "PAGTICKET", "PAGCREDITO", "PAGCONTANTE", "RESTOTICKET", "SCONTRINOFINALE", "ANNULLORESO",
                                       "REPARTO", "DESCRIZIONE", "PREZZO", "QUANTITA", "PRZQTA", "IVA", "VALORESCOMAG"}
            tabella.Columns.Add(colonna)
        Next
        tabella.Rows.Add(porta, misuratore, 9600, "0", 8, 1, 0, percorso, 0, 20, 2, 0, 3.9D, 0, 0, 5D, 0, True, "", 1, "ART001".PadRight(21) & "ACQUA NATURALE", 1.5D, 1, 1.5D, 10, 0)
        tabella.Rows.Add(porta, misuratore, 9600, "0", 8, 1, 0, percorso, 0, 20, 2, 0, 3.9D, 0, 0, 5D, 0, True, "", 2, "ART002".PadRight(21) & "CAFFE", 1.2D, 2, 2.4D, 10, 0)
        Return tabella
    End Function

    ''' <summary>
    ''' The system printer (STAMPANTE DI SISTEMA, NFI_STAMPANTE_SISTEMA) named CASSA01 in the
    ''' printer's folder setting, listed by the print service (stubs/DeviceStandIns "ipp", which
    ''' libcups reaches through CUPS_SERVER): Plancia's check finds it; StampanteSistema, as the
    ''' pre-bill print uses it, sends its lines as one job of one page. A printer the service doesn't
    ''' list is reported by the check. (The documents it prints from the bill's close: StampantiTests.)
    ''' </summary>
    <Fact>
    Public Sub StampanteDiSistema_PrecontoAllaStampanteElencata()
        ServizioDiStampa(Giornale(), "--printer CASSA01")
        Dim controllo As Integer, mancante As Integer
        Try
            Dim messaggi = Esegui(Sub()
                                      Dim tabella As DataTable = RigheDelDispositivo("STAMPANTE DI SISTEMA", 1, "CASSA01")
                                      controllo = Plancia._Controllo(tabella)
                                      Call New StampanteSistema("CASSA01", "DejaVu Sans Mono", 8, Drawing.FontStyle.Regular, {"PRECONTO TAVOLO 4", "TOTALE 3,90"}).Stampa()
                                      ' the mistake: a printer the print service doesn't list
                                      mancante = Plancia._Controllo(RigheDelDispositivo("STAMPANTE DI SISTEMA", 1, "CASSA99"))
                                  End Sub)
            Assert.Empty(messaggi)
        Finally
            ' Mono keeps the list of printers it last read and reads it again only while empty: it is left empty, as the next print service found expects
            Environment.SetEnvironmentVariable("CUPS_SERVER", Nothing)
            Esegui(Sub() Assert.Empty(Drawing.Printing.PrinterSettings.InstalledPrinters))
        End Try
        Assert.Equal(0, controllo)
        Assert.Equal("Stampante di sistema non presente.", Plancia._DecodeERR(mancante))
        Dim stampati As String() = RigheDispositivo("""pages"":").Where(Function(r) r.Contains("""document"":{")).ToArray()
        Assert.Single(stampati)
        Assert.Contains("/printers/CASSA01""", stampati(0))
        Assert.Contains("""pages"":1", stampati(0))
    End Sub

    ''' <summary>Posts to the thread of the window given, as the WinForms context does in a program with one UI thread.</summary>
    Private NotInheritable Class ContestoDellaFinestra
        Inherits Threading.SynchronizationContext
        Private ReadOnly _finestra As Control
        Public Sub New(ByVal finestra As Control)
            _finestra = finestra
        End Sub
        Public Overrides Sub Post(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
            _finestra.BeginInvoke(d, state)
        End Sub
        Public Overrides Sub Send(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
            _finestra.Invoke(d, state)
        End Sub
        Public Overrides Function CreateCopy() As Threading.SynchronizationContext
            Return Me
        End Function
    End Class
End Class
