Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Job 5, closing the bill on the main window's receipt (A012_Scontrino1) with the dialogs its
''' close opens, and job 7, the table map. The program runs from its start behind the licence
''' check on a copy of the install root inside the test's data folder; the fiscal printer is
''' the EPSON FPMATE file driver, its command folder watched by stubs/DeviceStandIns.
''' </summary>
Public Class BillTests
    Inherits Banco

    Private ReadOnly _comandi As String = Path.Combine(_radice, "FPMate", "Comandi") & Path.DirectorySeparatorChar

    Public Sub New()
        Installa()
        Guardian._HandycapProgramma = False
        Stampante()
        ScriviRisposte("SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}",
                       "SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""CON""}}",
                       "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}",
                       "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                       "SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}")
    End Sub

    ''' <summary>
    ''' The fiscal receipt as SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO returns it: the
    ''' device, the totals (total, vouchers, credit, cash), one article (description, price, quantity) per row.
    ''' </summary>
    Private Function Scontrino(ByVal totale As String, ByVal buoni As String, ByVal credito As String, ByVal contante As String, ParamArray articoli As String()()) As String
        Return "{""results"":[{""columns"":[""PORTA:int"",""MISURATORE:nvarchar(50)"",""BAUD:int"",""PARITA:nvarchar(5)"",""DATO:int"",""STOP:int"",""FLUSSO:int"",""PERCORSO:nvarchar(200)"",""RULLO:int"",""DISPLAYSIZE:int"",""DISPLAYRIGHE:int""," &
               """VARIAZIONESUTOT:decimal(18,2)"",""TOTALESCONTRINO:decimal(18,2)"",""PAGTICKET:decimal(18,2)"",""PAGCREDITO:decimal(18,2)"",""PAGCONTANTE:decimal(18,2)"",""RESTOTICKET:decimal(18,2)"",""SCONTRINOFINALE:bit"",""ANNULLORESO:nvarchar(50)"",""REPARTO:int""," &
               """DESCRIZIONE:nvarchar(1000)"",""PREZZO:decimal(18,2)"",""QUANTITA:decimal(18,3)"",""PRZQTA:decimal(18,2)"",""IVA:decimal(18,2)"",""VALORESCOMAG:decimal(18,2)"",""NONFISCALE:bit""],""rows"":[" &
               String.Join(",", articoli.Select(Function(a) "[1,""EPSON FPMATE"",9600,""0"",8,1,0,""" & _comandi.Replace("\", "\\") & """,0,20,2,0," & totale & "," & buoni & "," & credito & "," & contante & ",0,true,"""",1,""1" &
                                                           a(0).PadLeft(20 + a(0).Length, "0"c) & """," & a(1) & "," & a(2) & "," & a(1) & ",10,0,false]")) & "]}],""output"":{""@ultimoScontrinoSet"":true}}"
    End Function

    ''' <summary>The button of a dialog with the text shown.</summary>
    Private Shared Function Pulsante(ByVal f As Control, ByVal testo As String) As Control
        Return f.Controls.Cast(Of Control)().SelectMany(Function(c) If(c.Text = testo, {c}, {Pulsante(c, testo)})).FirstOrDefault(Function(c) c IsNot Nothing)
    End Function

    ''' <summary>
    ''' B016, the payment the close asks for when the setting makes it mandatory: Annulla keeps the
    ''' bill's payment (cash) and the bill closes with it; on the next bill the card chosen reaches
    ''' the stored receipt, the payment looked up for the printer and the receipt's total line.
    ''' </summary>
    <Fact>
    Public Sub Pagamenti_SceltaObbligatoria_CartaSulloScontrino()
        ScriviRisposte("SP_SELECT_TIPOLOGIEPAGAMENTI", Tabella("CODICE|DENOMINAZIONE", """CON"",""CONTANTI""", """CAR"",""CARTA DI CREDITO"""),
                       "SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "2", "1.50"}),
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("3.00", "0", "0", "3.00", {"ACQUA NATURALE", "1.50", "2"}))
        Dim scelte As New Queue(Of String)({"Annulla", "CARTA DI CREDITO"})
        Dim evidenziato As String = Nothing
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      Select Case n
                          Case 1
                              Libreria_Impostazioni._VG_SCONTRINO_TipologiaPagamentoObbligatoria = True
                              scontrino.CaricaDatiContoAttivo(1)
                              scontrino._btnChiudiConto_Click(Nothing, Nothing)
                          Case 2
                              ScriviRisposte("SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CARTA DI CREDITO""}}")
                              scontrino.CaricaDatiContoAttivo(1)
                              scontrino._btnChiudiConto_Click(Nothing, Nothing)
                              Return False
                      End Select
                      Return True
                  End Function,
                  Sub(f)
                      If TypeOf f Is B016_SelezionePagamenti AndAlso scelte.Count > 0 Then
                          If evidenziato Is Nothing Then evidenziato = Pulsante(f, "CONTANTI").BackColor.Name
                          CType(Pulsante(f, scelte.Dequeue()), Button).PerformClick()
                      End If
                  End Sub)
        Assert.Empty(_messaggi)
        Assert.Equal("Gold", evidenziato)
        Dim chiusure As String() = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO")
        Assert.Equal(2, chiusure.Length)
        Assert.Contains("""name"":""@codPagamento"",""type"":""nchar(16)"",""out"":false,""value"":""CON""", chiusure(0))
        Assert.Contains("""name"":""@codPagamento"",""type"":""nchar(16)"",""out"":false,""value"":""CAR""", chiusure(1))
        Dim ricevuto As String = Stampato("Pag. Carta di Credito")
        Assert.Contains("printRecItem|1|ACQUA NATURALE|2,000|1,50|1|1", ricevuto)
        Assert.Contains("printRecTotal|1|Pagamento Contanti|3,00|0|0|1", ricevuto)
        Assert.Contains("printRecTotal|1|Pag. Carta di Credito|3,00|2|1|1", ricevuto)
    End Sub

    ''' <summary>
    ''' B017 and B018, meal vouchers from the receipt's voucher button (BAR module) on a bill of
    ''' 10.00: a new issuer with no name is refused; named TICKET on the on-screen keyboard, its
    ''' data (B018) are refused without a municipality, then saved with the first issuer's
    ''' municipality and payment and its first denomination (7) typed on the keypad. The 7.00
    ''' voucher picked from its denominations is stored on the bill, leaving 3.00; the closed bill
    ''' stores it under the receipt's code and the receipt is paid 7.00 by voucher and 3.00 cash.
    ''' </summary>
    <Fact>
    Public Sub BuoniPasto_NuovoEmittenteETaglio_ScontrinoPagatoConBuono()
        Dim buoni As String = "CODICE:int|EMITTENTE:nchar(16)|QTA:int|TAGLIO:decimal(18,2)"
        ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "1", "4.00"}, {"A002", "PANINO", "1", "6.00"}),
                       "SP_CHECK_FOR_ARTICOLI_ESENTI_ON_BUONIPASTO_OPEN", "{""output"":{""@fEsenti"":false,""@fOpen"":true}}",
                       "SP_SELECT_EMITTENTIBUONIPASTO", Tabella("CODICE|DENOMINAZIONE|NOMEBREVE", """EM01"",""EDENRED"",""EDENRED"""),
                       "SP_SELECT_CONTISCONTRINO_BUONI", Tabella(buoni),
                       "SP_SELECT_COMUNE_PRIMO_EMITTENTE", "{""output"":{""@comune"":""ROMA""}}",
                       "SP_SELECT_TIPOPAGAMENTO_PRIMO_EMITTENTE", "{""output"":{""@tipopagamento"":""BONIFICO""}}",
                       "SP_SELECT_PROGID_EMITTENTIBUONIPASTO", "{""output"":{""@progid"":3}}",
                       "SP_INSERT_EMITTENTIBUONIPASTO", "{""output"":{""@code"":""EM03""},""rowsAffected"":1}",
                       "SP_INSERT_EMITTENTI_TAGLIBUONIPASTO", "{""rowsAffected"":1}",
                       "SP_SELECT_TAGLIBUONIPASTO_BY_EMITTENTE", Tabella("DENOMINAZIONE:decimal(18,2)", "7"),
                       "SP_SELECT_CONTISCONTRINO_BUONI_FOR_CHIUDICONTO", Tabella(buoni, "1,""EM03"",1,7"),
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("10.00", "7.00", "0", "3.00", {"ACQUA NATURALE", "4.00", "1"}, {"PANINO", "6.00", "1"}))
        Dim tastiere As Integer = 0, totaleBuoni As String = Nothing, residuo As String = Nothing
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      If n = 1 Then
                          Guardian._Mod_BAR = True
                          scontrino.CaricaDatiContoAttivo(1)
                          Chiama(scontrino, "_btnPULS_BuoniPasto_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      scontrino._btnChiudiConto_Click(Nothing, Nothing)
                      Return False
                  End Function,
                  Sub(f)
                      If TypeOf f Is V014_CommonKeyboard Then
                          tastiere += 1
                          If tastiere = 2 Then Chiama(f, "_keyboard_KeyClick", "TICKET")
                          Chiama(f, "_keyboard_SpecialKeyClick", If(tastiere = 2, V013_CTRL_Keyboard.SPECIAL_KEYS.ENTER, V013_CTRL_Keyboard.SPECIAL_KEYS.ESC))
                      ElseIf TypeOf f Is B018_SelezioneBuoniPastoEmittenti Then
                          Dim b018 As B018_SelezioneBuoniPastoEmittenti = CType(f, B018_SelezioneBuoniPastoEmittenti)
                          b018._cmbComune.SelectedIndex = -1
                          b018._bnInserisce.PerformClick()
                          b018._cmbComune.SelectedIndex = 0
                          b018._bnInserisce.PerformClick()
                      ElseIf TypeOf f Is B017_SelezioneBuoniPasto Then
                          Dim b017 As B017_SelezioneBuoniPasto = CType(f, B017_SelezioneBuoniPasto)
                          Chiama(b017, "_bnNuovoEmittente_Click", Nothing, EventArgs.Empty)
                          Chiama(b017, "_bnNuovoEmittente_Click", Nothing, EventArgs.Empty)
                          ScriviRisposte("SP_SELECT_CONTISCONTRINO_BUONI", Tabella(buoni, "1,""EM03"",1,7"))
                          Dim cella As Drawing.Rectangle = b017._gridTagli.GetCellDisplayRectangle(0, 0, False)
                          Evento(b017._gridTagli, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 5, cella.Y + 5, 0))
                          totaleBuoni = b017.Buoni
                          residuo = b017.Residuo
                          b017._bnConferma.PerformClick()
                      End If
                  End Sub, New Queue(Of String)({"7"}))
        Assert.Equal({Localizzazione._DG("00140514"), Localizzazione._DG("00370501")}, _messaggi.ToArray())
        Assert.Equal("7,00", totaleBuoni)
        Assert.Equal("3,00", residuo)
        Dim emittente As String = Chiamate("SP_INSERT_EMITTENTIBUONIPASTO").Single()
        Assert.Contains("""value"":""TICKET""", emittente)
        Assert.Contains("""value"":""ROMA""", emittente)
        Assert.Contains("""value"":""BONIFICO""", emittente)
        Dim taglio As String = Chiamate("SP_INSERT_EMITTENTI_TAGLIBUONIPASTO").Single()
        Assert.Contains("""value"":""EM03""", taglio)
        Assert.Contains("""name"":""@taglio"",""type"":""float"",""out"":false,""value"":7", taglio)
        Dim sulConto As String = Chiamate("SP_INSERT_TAGLIO_ON_CONTO").Single()
        Assert.Contains("""value"":""EM03""", sulConto)
        Assert.Contains("""name"":""@taglio"",""type"":""float"",""out"":false,""value"":7", sulConto)
        Dim nelloScontrino As String = Chiamate("SP_INSERT_SCONTRINI_BUONIPASTO").Single()
        Assert.Contains("""value"":""RET0000000000042""", nelloScontrino)
        Assert.Contains("""name"":""@taglio"",""type"":""float"",""out"":false,""value"":7", nelloScontrino)
        Dim ricevuto As String = Stampato("Buono Pasto")
        Assert.Contains("printRecTotal|1|Buono Pasto|7,00|3|1|1", ricevuto)
        Assert.Contains("printRecTotal|1|Pagamento Contanti|3,00|0|0|1", ricevuto)
    End Sub

    ''' <summary>
    ''' A018, the split receipt from the main window's split button (short click) on a bill of
    ''' ACQUA and CAFFE: the panel lists the bill's two rows and the receipt goes to the split bill
    ''' 5000; CAFFE tapped on the panel is moved there (row 2 to bill 5000), the panel rereads the
    ''' source, the receipt rereads 5000; closing the receipt closes bill 5000 alone and prints it.
    ''' </summary>
    <Fact>
    Public Sub SplitScontrino_RigaSpostata_ContoSeparatoChiusoEStampato()
        ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "1", "1.50"}, {"A002", "CAFFE", "1", "1.20"}),
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("1.20", "0", "0", "1.20", {"CAFFE", "1.20", "1"}))
        Dim righe As Integer, contoScontrino As Long
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      Select Case n
                          Case 1
                              scontrino.CaricaDatiContoAttivo(1)
                              Chiama(principale, "_pbp_X07_Timer_ClickPlus", Nothing, Nothing, False)
                              Dim griglia As DataGridView = principale.A018_SplitScontrino1._gridDataNEW
                              righe = griglia.Rows.Count
                              ' (what the split bill holds once CAFFE is moved to it)
                              ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A002", "CAFFE", "1", "1.20"}))
                              griglia.CurrentCell = griglia.Rows(1).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                              Evento(griglia, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(griglia.CurrentCell.ColumnIndex, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                              contoScontrino = scontrino.idContoAttuale
                          Case 2
                              scontrino._btnChiudiConto_Click(Nothing, Nothing)
                              Return False
                      End Select
                      Return True
                  End Function)
        Assert.Empty(_messaggi)
        Assert.Equal(2, righe)
        Assert.Equal(5000, contoScontrino)
        Dim spostamento As String = Chiamate("SP_UPDATE_IDCONTO_RIGA").Single()
        Assert.Contains("""name"":""@IDRiga"",""type"":""bigint"",""out"":false,""value"":2", spostamento)
        Assert.Contains("""name"":""@IDConto"",""type"":""bigint"",""out"":false,""value"":5000", spostamento)
        Dim chiusura As String = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single()
        Assert.Contains("""name"":""@idConto"",""type"":""bigint"",""out"":false,""value"":5000", chiusura)
        Dim ricevuto As String = Stampato("printRecTotal")
        Assert.Contains("printRecItem|1|CAFFE|1,000|1,20|1|1", ricevuto)
        Assert.Contains("printRecTotal|1|Pagamento Contanti|1,20|0|0|1", ricevuto)
    End Sub

    ''' <summary>
    ''' A025, the divided bill from the main window's split button (long click) on a bill of 9.00:
    ''' refused while no single-meal article is set; with PASTO set it opens split by 2 (no
    ''' covers), one more person gives 3.00 each. Esegui sells PASTO at 3.00 on the split bill and
    ''' closes it as a receipt three times, each printed, then closes the source bill without a sale.
    ''' </summary>
    <Fact>
    Public Sub ContoSuddiviso_DivisoPerTre_TreScontriniDaTre()
        ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "3", "1.00"}, {"A003", "PANINO", "1", "6.00"}),
                       "SP_CONTISCONTRINO_GET_OCCORRENZE_ARTICOLO", "{""output"":{""@IDRiga"":0,""@occorrenze"":0}}",
                       "SP_CHECK_CODARTICOLO_EDICOLA", "{""output"":{""@isNotEdicola"":true}}",
                       "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO", "{""output"":{""@scartoAvvenuto"":false}}",
                       "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", "{""output"":{""@isEsente"":false}}",
                       "SP_GET_ARTICOLO_FOR_SCONTRINO", Tabella("CODARTICOLO:nchar(16)|GIACENZA:nvarchar(100)|DESCRIZIONE:nvarchar(200)|CONFEZIONE:bit|EURO:decimal(18,9)|VAR:decimal(18,9)|VENDITALIBERA:bit|ISRALRETOR:bit|RICHIEDIQUANTITA:bit",
                                                                """PASTO"",""10"",""" & "PASTO".PadLeft(25, "0"c) & """,false,0,0,true,false,false"),
                       "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":9},""rowsAffected"":1}",
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("3.00", "0", "0", "3.00", {"PASTO", "3.00", "1"}))
        Dim diviso As String = Nothing
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      Select Case n
                          Case 1
                              scontrino.CaricaDatiContoAttivo(1)
                              Chiama(principale, "_pbp_X07_Timer_ClickPlus", Nothing, Nothing, True)
                          Case 2
                              Libreria_Impostazioni._VG_SCONTRINO_ArticoloPastoUnico = "PASTO"
                              Chiama(principale, "_pbp_X07_Timer_ClickPlus", Nothing, Nothing, True)
                              principale.A025_ContoSuddiviso1._btnDividiPerPIU.PerformClick()
                              diviso = principale.A025_ContoSuddiviso1._lblTotaleDiviso.Text
                          Case 3
                              ' (the split bill as it is once PASTO is sold on it)
                              ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"PASTO", "PASTO", "1", "3.00"}))
                              principale.A025_ContoSuddiviso1._btnEsegui.PerformClick()
                              Return False
                      End Select
                      Return True
                  End Function)
        Assert.Equal({"Impostare l'articolo utilizzato per la divisione dei conti."}, _messaggi.ToArray())
        Assert.Equal("3,00", diviso)
        Dim vendite As String() = Chiamate("SP_SCRIVI_CONTO")
        Assert.Equal(3, vendite.Length)
        Assert.All(vendite, Sub(v) Assert.Contains("""name"":""@codarticolo"",""type"":""nchar(16)"",""out"":false,""value"":""PASTO""", v))
        Dim prezzi As String() = Chiamate("SP_UPDATE_PREUNI_RIGA")
        Assert.Equal(3, prezzi.Length)
        Assert.All(prezzi, Sub(p) Assert.Contains("3.000000000", p))
        Dim chiusure As String() = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO")
        Assert.Equal(3, chiusure.Length)
        Assert.All(chiusure, Sub(c) Assert.Contains("""name"":""@idConto"",""type"":""bigint"",""out"":false,""value"":5000", c))
        Dim ricevuto As String = Stampato("printRecTotal|1|Pagamento Contanti|3,00|0|0|1", 3)
        Assert.Equal(3, ricevuto.Split({"printRecItem|1|PASTO|1,000|3,00|1|1"}, StringSplitOptions.None).Length - 1)
        Assert.Single(Chiamate("SP_NEWCHIUSURASCONTRINO_SCALO_SENZA_VENDITA"))
    End Sub

    ''' <summary>
    ''' B015, the customer from the main window's customer button on a bill of 10.00: ROSSI typed
    ''' is searched by name; a customer tapped whose record cannot be read is refused and the bill
    ''' keeps the generic customer; tapped again once it can, the customer (10% discount) goes on
    ''' the bill and its screen, and the bill's total takes the customer's discount (10.00 - 10%).
    ''' </summary>
    <Fact>
    Public Sub Cliente_CercatoEScelto_ScontoSulConto()
        ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "2", "2.00"}, {"A003", "PANINO", "1", "6.00"}),
                       "SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO", "{""output"":{""@isScontoOk"":true}}",
                       "SP_SELECT_CLIENTI_FORSCONTRINO_NEW", Tabella("CODCLIENTE|PIVA|DENOMINAZIONE|NOME BREVE|CFIS", """C001"",""01234567897"",""ROSSI MARIO"",""ROSSI"","""""))
        Dim aSchermo As String = Nothing, totale As Decimal
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      Select Case n
                          Case 1
                              scontrino.CaricaDatiContoAttivo(1)
                              Chiama(principale, "_pbp_T08_Timer_ClickPlus", Nothing, Nothing, False)
                          Case 2
                              ' (the bill as it reads once the customer is stored on it)
                              ScriviRisposte("SP_LEGGI_CONTO", Conto("C001", {"A001", "ACQUA NATURALE", "2", "2.00"}, {"A003", "PANINO", "1", "6.00"}))
                              ScriviRisposte("SP_SELECT_FULL_CLIENTE_FROM_CODICE", Tabella("INORDINE:bit|NONINAUTOMATICO:bit|DENOMINAZIONE|COGNOME|NOME|VIA|CODICECOMUNE|TELEFONO|CODICEPAGAMENTO|FAX|NUMEROCELLULARE|INDIRIZZOMAIL|CODICEFISCALE|PIVA|NOMEBREVE|WEB|" &
                                                                                           "SCONTO:decimal(18,2)|MAGGIORAZIONE:decimal(18,2)|ALIQSCONTO:decimal(18,2)|ALIQMAGGIORAZIONE:decimal(18,2)|TIPOLOGIECLIENTI|NOTE|DATADINASCITA|VARIAZIONESUESENTI:bit",
                                                                                           "false,false,""ROSSI MARIO"",""ROSSI"",""MARIO"",""VIA ROMA 1"",""H501"","""",""CON"","""","""","""","""",""01234567897"",""ROSSI"","""",0,0,10,0,""PRIVATI"","""",null,false"))
                              Chiama(principale, "_pbp_T08_Timer_ClickPlus", Nothing, Nothing, False)
                          Case 3
                              aSchermo = scontrino._txtCodCliente.Text
                              totale = scontrino.TOTCONTO
                              Return False
                      End Select
                      Return True
                  End Function,
                  Sub(f)
                      If TypeOf f Is B015_SelezioneCliente Then
                          Dim b015 As B015_SelezioneCliente = CType(f, B015_SelezioneCliente)
                          b015._txtRicercaCliente.Text = "ROSSI"
                          Dim cella As Drawing.Rectangle = b015._gridClienti.GetCellBounds(0, 0)
                          Evento(b015._gridClienti, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 5, cella.Y + 5, 0))
                          Evento(b015._gridClienti, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 5, cella.Y + 5, 0))
                      End If
                  End Sub)
        Assert.Equal({Localizzazione._DG("09050501") & Localizzazione._DG("09050502")}, _messaggi.ToArray())
        Assert.Equal(2, Chiamate("SP_SELECT_CLIENTI_FORSCONTRINO_NEW").Count(Function(r) r.Contains("""name"":""@filtro"",""type"":""nvarchar(200)"",""out"":false,""value"":""ROSSI""")))
        Assert.Contains("ROSSI MARIO", aSchermo)
        Assert.Equal(9D, totale)
        Dim assegnazioni As String() = Chiamate("SP_INSERT_CLIENTE_IN_SCONTRINO")
        Assert.Contains(assegnazioni, Function(a) a.Contains("""value"":""C001"""))
    End Sub

    ''' <summary>
    ''' B015 from the main window's customer button: a valid VAT number that no customer has, with
    ''' the new customer added on A041 as the question offers, puts that customer on the bill.
    ''' </summary>
    <Fact>
    Public Sub Cliente_NuovoDaPartitaIva_MessoSulConto()
        ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "2", "2.00"}),
                       "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("BIANCHI SRL", "06363391001"))
        Programma(Function(principale, n)
                      If n = 1 Then
                          principale.A012_Scontrino1.CaricaDatiContoAttivo(1)
                          Chiama(principale, "_pbp_T08_Timer_ClickPlus", Nothing, Nothing, False)
                          Return True
                      End If
                      Return False
                  End Function,
                  Sub(f)
                      If TypeOf f Is B015_SelezioneCliente Then
                          Dim b015 As B015_SelezioneCliente = CType(f, B015_SelezioneCliente)
                          b015._rdbPIVA.Checked = True
                          b015._txtRicercaCliente.Text = "06363391001"
                      ElseIf TypeOf f Is A041_Clienti Then
                          ' (the customer as the search finds it once A041 has saved it)
                          ScriviRisposte("SP_SELECT_CLIENTI_FORSCONTRINO_NEW", Tabella("CODCLIENTE|PIVA|DENOMINAZIONE|NOME BREVE|CFIS", """C0021"",""06363391001"",""BIANCHI SRL"",""BIANCHI"","""""))
                          f.Close()
                      End If
                  End Sub)
        Assert.Contains("Inserire un cliente con PIVA 06363391001", _messaggi)
        Assert.Contains(Chiamate("SP_INSERT_CLIENTE_IN_SCONTRINO"), Function(a) a.Contains("""value"":""C0021"""))
    End Sub

    ''' <summary>
    ''' B010, the dynamic bills from the receipt's third bill button: refused without the bar,
    ''' restaurant or beach module; with the bar module it opens on bill 1 (no table highlighted,
    ''' no pre-bill), Tav. 3 loads the receipt's bill 5, and closing the receipt closes bill 5 and
    ''' prints it.
    ''' </summary>
    <Fact>
    Public Sub SelezioneConto_Tavolo3_Conto5ChiusoEStampato()
        ScriviRisposte("SP_LEGGI_CONTO", Conto("", {"A002", "CAFFE", "2", "1.20"}),
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("2.40", "0", "0", "2.40", {"CAFFE", "1.20", "2"}))
        Dim evidenziati As Integer = -1, preconto As Boolean = True, attivo As Long
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      Select Case n
                          Case 1
                              Guardian._Mod_BAR = False : Guardian._Mod_RISTORANTE = False : Guardian._Mod_PLAYA = False
                              scontrino.CaricaDatiContoAttivo(1)
                              Chiama(scontrino, "_rdbConto_Click", scontrino._rdbContoXX, EventArgs.Empty, False)
                              Guardian._Mod_BAR = True
                              Chiama(scontrino, "_rdbConto_Click", scontrino._rdbContoXX, EventArgs.Empty, False)
                          Case 2
                              attivo = scontrino.idContoAttuale
                              scontrino._btnChiudiConto_Click(Nothing, Nothing)
                              Return False
                      End Select
                      Return True
                  End Function,
                  Sub(f)
                      If TypeOf f Is B010_SelezioneConto Then
                          evidenziati = Pulsante(f, "Tav. 1").Parent.Controls.Cast(Of Control)().Count(Function(c) c.BackColor = Drawing.Color.Gold)
                          preconto = CType(f, B010_SelezioneConto)._btnPreconto.Enabled
                          CType(Pulsante(f, "Tav. 3"), Button).PerformClick()
                      End If
                  End Sub)
        Assert.Equal({Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604")}, _messaggi.ToArray())
        Assert.Equal(0, evidenziati)
        Assert.False(preconto)
        Assert.Equal(5, attivo)
        Assert.Contains("""name"":""@idConto"",""type"":""bigint"",""out"":false,""value"":5", Chiamate("SP_LEGGI_CONTO").Last())
        Dim chiusura As String = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single()
        Assert.Contains("""name"":""@idConto"",""type"":""bigint"",""out"":false,""value"":5", chiusura)
        Assert.Contains("printRecItem|1|CAFFE|2,000|1,20|1|1", Stampato("printRecTotal"))
    End Sub

    ''' <summary>
    ''' Job 7, a table's bill from the main window's restaurant panel (A180): the map shows the
    ''' default group's table T1; occupying with no table chosen is refused; T1 chosen and occupied
    ''' for 2 people (keypad) is booked for a generic customer, its bill 5001 goes to the receipt
    ''' and the panel closes; closing the receipt closes bill 5001, prints it and goes back to bill 1.
    ''' </summary>
    <Fact>
    Public Sub MappaTavoli_TavoloOccupato_ContoChiusoEStampato()
        ScriviRisposte("SP_MAP_TOUCH_G_SELECT_GRUPPI", Tabella("ID:tinyint|DESCRIZIONE|PREDEFINITO:bit", "1,""SALA"",true"),
                       "SP_MAP_TOUCH_P_SELECT_PULSANTI", Tabella("X:tinyint|Y:tinyint|FORMA:tinyint|POSTI:tinyint|NUMEROCONTO:bigint|NOME", "2,2,1,4,5001,""T1"""),
                       "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", "{""output"":{""@OK"":true}}",
                       "SP_MAP_TOUCH_P_GET_CONTO_BY_TAVOLO", "{""output"":{""@NUMEROCONTO"":5001}}",
                       "SP_LEGGI_CONTO", Conto("", {"A003", "PANINO", "2", "6.00"}),
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("12.00", "0", "0", "12.00", {"PANINO", "6.00", "2"}))
        Dim tavoli As Integer, attivo As Long, mappaAperta As Boolean = True
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      Dim mappa As A180_MapTouch = principale.A180_MapTouch1
                      Select Case n
                          Case 1
                              Guardian._Mod_RISTORANTE = True
                              Chiama(principale, "_pbp_T01_Click", Nothing, EventArgs.Empty)
                          Case 2
                              Dim elenco = mappa._CTRLTouch.Controls.OfType(Of MapTouch.MapComponent)().ToList()
                              tavoli = elenco.Count
                              Chiama(mappa, "_pbp_S04_Click", Nothing, EventArgs.Empty)
                              Evento(elenco.Single(Function(t) t.LABEL2 = "T1"), "OnClick", EventArgs.Empty)
                              Chiama(mappa, "_pbp_S04_Click", Nothing, EventArgs.Empty)
                          Case 3
                              attivo = scontrino.idContoAttuale
                              mappaAperta = mappa.Visible
                              scontrino._btnChiudiConto_Click(Nothing, Nothing)
                              Return False
                      End Select
                      Return True
                  End Function, tastierino:=New Queue(Of String)({"2"}))
        Assert.Equal({"Selezionare un tavolo"}, _messaggi.ToArray())
        Assert.Equal(1, tavoli)
        Assert.Equal(5001, attivo)
        Assert.False(mappaAperta)
        Dim prenotazione As String = Chiamate("SP_MAP_STATO_TAVOLI_INSERT").Single()
        Assert.Contains("""value"":""T1""", prenotazione)
        Assert.Contains("""name"":""@POSTIPRENOTATI"",""type"":""tinyint"",""out"":false,""value"":2", prenotazione)
        Dim chiusura As String = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single()
        Assert.Contains("""name"":""@idConto"",""type"":""bigint"",""out"":false,""value"":5001", chiusura)
        Assert.Contains(Chiamate("SP_LEGGI_CONTO").SkipWhile(Function(c) Not c.Contains("""value"":5001}")), Function(c) c.Contains("""name"":""@idConto"",""type"":""bigint"",""out"":false,""value"":1}"))
        Assert.Contains("printRecItem|1|PANINO|2,000|6,00|1|1", Stampato("printRecTotal"))
    End Sub

    ''' <summary>
    ''' Job 7, A181 and A183 from the restaurant panel: in setup mode the free slot 2 opens the map
    ''' dialog named MAPPA 2; an empty name is refused, TERRAZZA is saved as the default map and
    ''' the panel shows it (its button checked). Back in use, table T1 chosen, Prenotazioni books it for tomorrow for
    ''' BIANCHI (keyboard) and 4 people (keypad); a booking with no name is refused first.
    ''' </summary>
    <Fact>
    Public Sub MappaTavoli_NuovaMappaEPrenotazione()
        ScriviRisposte("SP_MAP_TOUCH_G_SELECT_GRUPPI", Tabella("ID:tinyint|DESCRIZIONE|PREDEFINITO:bit", "1,""SALA"",true"),
                       "SP_MAP_TOUCH_P_SELECT_PULSANTI", Tabella("X:tinyint|Y:tinyint|FORMA:tinyint|POSTI:tinyint|NUMEROCONTO:bigint|NOME", "2,2,1,4,5001,""T1"""))
        Dim nomeProposto As String = Nothing, mappaVisualizzata As String = Nothing, domani As Date = Now.Date.AddDays(1), ora As String = Nothing
        Programma(Function(principale, n)
                      Dim mappa As A180_MapTouch = principale.A180_MapTouch1
                      Select Case n
                          Case 1
                              Guardian._Mod_RISTORANTE = True
                              Chiama(principale, "_pbp_T01_Click", Nothing, EventArgs.Empty)
                              mappa._pbp_T07_Check.Checked = True
                              Chiama(mappa, "_pbp_T07_Check_Click", Nothing, EventArgs.Empty)
                              Chiama(mappa, "GRUPPO_CLICKPLUS", mappa._GRUPPO02, EventArgs.Empty, False)
                          Case 2
                              mappaVisualizzata = If(mappa._GRUPPO02.Checked, mappa._GRUPPO02.A8_TESTO, "")
                              mappa._pbp_T07_Check.Checked = False
                              Chiama(mappa, "_pbp_T07_Check_Click", Nothing, EventArgs.Empty)
                              Evento(mappa._CTRLTouch.Controls.OfType(Of MapTouch.MapComponent)().Single(), "OnClick", EventArgs.Empty)
                              Chiama(mappa, "_pbp_T03_Click", Nothing, EventArgs.Empty)
                              Return False
                      End Select
                      Return True
                  End Function,
                  Sub(f)
                      If TypeOf f Is A181_MapTouch_GestioneGruppo Then
                          Dim a181 As A181_MapTouch_GestioneGruppo = CType(f, A181_MapTouch_GestioneGruppo)
                          nomeProposto = a181._txtDescrizione.Text
                          a181._txtDescrizione.Text = " "
                          a181._bnInserisce.PerformClick()
                          ' (the groups as the stand-in reads them once the new one is stored)
                          ScriviRisposte("SP_MAP_TOUCH_G_SELECT_GRUPPI", Tabella("ID:tinyint|DESCRIZIONE|PREDEFINITO:bit", "1,""SALA"",false", "2,""TERRAZZA"",true"))
                          a181._txtDescrizione.Text = "TERRAZZA"
                          a181._chkPredefinito.Checked = True
                          a181._bnInserisce.PerformClick()
                      ElseIf TypeOf f Is A183_MapTouch_Prenotazioni Then
                          Dim a183 As A183_MapTouch_Prenotazioni = CType(f, A183_MapTouch_Prenotazioni)
                          a183._btnInserisciPrenotazione.PerformClick()
                          Chiama(a183, "_lblNomePrenotazione_Click", Nothing, EventArgs.Empty)
                          Chiama(a183, "_lblPersone_Click", Nothing, EventArgs.Empty)
                          a183.DATA_PRENOTAZIONE = domani
                          ora = a183._lblOrario.Text
                          a183._btnInserisciPrenotazione.PerformClick()
                      ElseIf TypeOf f Is V014_CommonKeyboard Then
                          Chiama(f, "_keyboard_KeyClick", "BIANCHI")
                          Chiama(f, "_keyboard_SpecialKeyClick", V013_CTRL_Keyboard.SPECIAL_KEYS.ENTER)
                      End If
                  End Sub, New Queue(Of String)({"4"}))
        Assert.Equal({"La descrizione della mappa deve essere valorizzata", "Inserire il nome di chi prenota"}, _messaggi.ToArray())
        Assert.Equal("MAPPA 2", nomeProposto)
        Assert.Equal("TERRAZZA", mappaVisualizzata)
        Dim mappaNuova As String = Chiamate("SP_MAP_TOUCH_G_INSERT_GRUPPO").Single()
        Assert.Contains("""name"":""@NUMGRUPPO"",""type"":""tinyint"",""out"":false,""value"":2", mappaNuova)
        Assert.Contains("""value"":""TERRAZZA""", mappaNuova)
        Assert.Contains("""name"":""@PREDEFINITO"",""type"":""tinyint"",""out"":false,""value"":1", mappaNuova)
        Assert.Contains("""name"":""@NUMGRUPPO"",""type"":""tinyint"",""out"":false,""value"":2", Chiamate("SP_MAP_TOUCH_P_SELECT_PULSANTI").Last())
        Dim prenotazione As String = Chiamate("SP_MAP_STATO_TAVOLI_INSERT").Single()
        Assert.Contains("""value"":""BIANCHI""", prenotazione)
        Assert.Contains("""name"":""@POSTIPRENOTATI"",""type"":""tinyint"",""out"":false,""value"":4", prenotazione)
        Assert.Contains("""value"":""T1""", prenotazione)
        Assert.Contains("""name"":""@STATOPRENOTAZIONE"",""type"":""tinyint"",""out"":false,""value"":1", prenotazione)
        Assert.Contains("""name"":""@DATAPRENOTAZIONE"",""type"":""smalldatetime"",""out"":false,""value"":""" & domani.ToString("yyyy-MM-dd ") & ora.PadLeft(5, "0"c), prenotazione)
    End Sub

    ''' <summary>
    ''' Job 7, a take-away (A184) from the main window's take-away button: a booking with no name
    ''' is refused; VERDI typed on the keyboard is booked for ten minutes from now, its bill 8001
    ''' goes to the receipt, and closing the receipt closes bill 8001 and prints it.
    ''' </summary>
    <Fact>
    Public Sub Asporto_Prenotato_ContoChiusoEStampato()
        ScriviRisposte("SP_MAP_ASPORTO_INSERT", "{""output"":{""@NUMEROCONTO"":8001}}",
                       "SP_LEGGI_CONTO", Conto("", {"A004", "PIZZA", "2", "7.50"}),
                       "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Scontrino("15.00", "0", "0", "15.00", {"PIZZA", "7.50", "2"}))
        Dim attivo As Long, prima As Date = Now
        Programma(Function(principale, n)
                      Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                      If n = 1 Then
                          Chiama(principale, "_pbp_X08_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      attivo = scontrino.idContoAttuale
                      scontrino._btnChiudiConto_Click(Nothing, Nothing)
                      Return False
                  End Function,
                  Sub(f)
                      If TypeOf f Is A184_GestioneAsporto Then
                          Dim a184 As A184_GestioneAsporto = CType(f, A184_GestioneAsporto)
                          a184._btnInserisci.PerformClick()
                          Chiama(a184, "_lblNomePrenotazione_Click", Nothing, EventArgs.Empty)
                          a184._btnInserisci.PerformClick()
                      ElseIf TypeOf f Is V014_CommonKeyboard Then
                          Chiama(f, "_keyboard_KeyClick", "VERDI")
                          Chiama(f, "_keyboard_SpecialKeyClick", V013_CTRL_Keyboard.SPECIAL_KEYS.ENTER)
                      End If
                  End Sub)
        Assert.Equal({"Inserire il nome di chi prenota"}, _messaggi.ToArray())
        Assert.Equal(8001, attivo)
        Dim prenotazione As String = Chiamate("SP_MAP_ASPORTO_INSERT").Single()
        Assert.Contains("""value"":""VERDI""", prenotazione)
        Dim ora As Date = Date.Parse(Text.RegularExpressions.Regex.Match(prenotazione, """@DATAPRENOTAZIONE"",[^}]*""value"":""([^""]+)""").Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
        Assert.InRange(ora, prima.AddMinutes(9).AddSeconds(-prima.Second), prima.AddMinutes(11))
        Dim chiusura As String = Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single()
        Assert.Contains("""name"":""@idConto"",""type"":""bigint"",""out"":false,""value"":8001", chiusura)
        Assert.Contains("printRecItem|1|PIZZA|2,000|7,50|1|1", Stampato("printRecTotal"))
    End Sub

    ''' <summary>
    ''' Job 7, a take-away (A184) whose booking the database refuses: the error is shown, the
    ''' receipt keeps its bill and A184 stays open with the name, so the booking can be tried again.
    ''' </summary>
    <Fact>
    Public Sub Asporto_InserimentoFallito_ContoTenutoEFinestraAperta()
        ScriviRisposte("SP_MAP_ASPORTO_INSERT", "{""error"":""timeout""}")
        Dim prima As Long = -2, dopo As Long = -2, aperta As Boolean, nome As String = Nothing
        Programma(Function(principale, n)
                      If n = 1 Then
                          prima = principale.A012_Scontrino1.idContoAttuale
                          Chiama(principale, "_pbp_X08_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      dopo = principale.A012_Scontrino1.idContoAttuale
                      Return False
                  End Function,
                  Sub(f)
                      If TypeOf f Is A184_GestioneAsporto Then
                          Dim a184 As A184_GestioneAsporto = CType(f, A184_GestioneAsporto)
                          Chiama(a184, "_lblNomePrenotazione_Click", Nothing, EventArgs.Empty)
                          a184._btnInserisci.PerformClick()
                          aperta = a184.Visible AndAlso Not a184.IsDisposed
                          nome = a184._lblNomePrenotazione.Text
                          a184.Close()
                      ElseIf TypeOf f Is V014_CommonKeyboard Then
                          Chiama(f, "_keyboard_KeyClick", "VERDI")
                          Chiama(f, "_keyboard_SpecialKeyClick", V013_CTRL_Keyboard.SPECIAL_KEYS.ENTER)
                      End If
                  End Sub)
        Assert.Single(Chiamate("SP_MAP_ASPORTO_INSERT"))
        Assert.Single(_messaggi)
        Assert.Equal(prima, dopo)
        Assert.True(aperta)
        Assert.Equal("VERDI", nome)
    End Sub

    ''' <summary>
    ''' Job 7, merging three occupied tables on the map (A180's merge button): T1 (2 people) and
    ''' T2 (3 people) chosen before T3 (4 people) go into T3, whose occupation ends with all 9.
    ''' </summary>
    <Fact>
    Public Sub MappaTavoli_TreTavoliUniti_PostiSommati()
        ScriviRisposte("SP_MAP_TOUCH_G_SELECT_GRUPPI", Tabella("ID:tinyint|DESCRIZIONE|PREDEFINITO:bit", "1,""SALA"",true"),
                       "SP_MAP_TOUCH_P_SELECT_PULSANTI", Tabella("X:tinyint|Y:tinyint|FORMA:tinyint|POSTI:tinyint|NUMEROCONTO:bigint|NOME", "2,2,1,4,5001,""T1""", "4,2,1,4,5002,""T2""", "6,2,1,4,5003,""T3"""),
                       "SP_MAP_TOUCH_P_SELECT_PROPRIETA_PULSANTI", Tabella("NOME|A:int|B:int|C:int|POSTI:int|OCCUPATO:int", """T1"",0,0,0,2,2", """T2"",0,0,0,3,2", """T3"",0,0,0,4,2"),
                       "SP_MAP_TOUCH_P_GET_CONTO_BY_TAVOLO@NUMEROTAVOLO=T1", "{""output"":{""@NUMEROCONTO"":5001}}",
                       "SP_MAP_TOUCH_P_GET_CONTO_BY_TAVOLO@NUMEROTAVOLO=T2", "{""output"":{""@NUMEROCONTO"":5002}}",
                       "SP_MAP_TOUCH_P_GET_CONTO_BY_TAVOLO@NUMEROTAVOLO=T3", "{""output"":{""@NUMEROCONTO"":5003}}")
        Programma(Function(principale, n)
                      Dim mappa As A180_MapTouch = principale.A180_MapTouch1
                      If n = 1 Then
                          Guardian._Mod_RISTORANTE = True
                          Chiama(principale, "_pbp_T01_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      Chiama(mappa, "_pbp_T06_Click", Nothing, EventArgs.Empty)
                      For Each nome As String In {"T1", "T2", "T3"}
                          Evento(mappa._CTRLTouch.Controls.OfType(Of MapTouch.MapComponent)().Single(Function(t) t.LABEL2 = nome), "OnClick", EventArgs.Empty)
                      Next
                      Chiama(mappa, "_pbp_T06_Click", Nothing, EventArgs.Empty)
                      Return False
                  End Function)
        Assert.Equal({"Selezionare i tavoli da accorpare", "TAVOLI ACCORPATI AL TAVOLO: T3"}, _messaggi.ToArray())
        Dim posti As String() = Chiamate("SP_MAP_STATO_TAVOLI_SETTA_POSTI_OCCUPAZIONE")
        Assert.Equal(2, posti.Length)
        Assert.All(posti, Sub(c) Assert.Equal("""T3""", Valore(c, "@NUMEROTAVOLO")))
        Assert.Equal("9", Valore(posti.Last(), "@NUMEROPOSTI"))
    End Sub

    ''' <summary>
    ''' Job 7, merging table T1 (bill 5001, occupied) into T2 (bill 5002) when moving the rows
    ''' fails on the database: the merge stops, so T1's bill and occupation are not removed.
    ''' </summary>
    <Fact>
    Public Sub UnioneTavoli_SpostamentoRigheFallito_ContoSorgenteTenuto()
        ScriviRisposte("SP_MAP_TOUCH_P_GET_TAVOLO_BY_CONTO@NUMEROCONTO=5001", "{""output"":{""@NUMEROTAVOLO"":""T1"",""@GRUPPOTOUCH"":1}}",
                       "SP_MAP_TOUCH_P_GET_TAVOLO_BY_CONTO@NUMEROCONTO=5002", "{""output"":{""@NUMEROTAVOLO"":""T2"",""@GRUPPOTOUCH"":1}}",
                       "SP_MAP_TOUCH_P_SELECT_PROPRIETA_PULSANTI", Tabella("NOME|A:int|B:int|C:int|PRENOTATO:int|OCCUPATO:int", """T1"",0,0,0,0,2", """T2"",0,0,0,0,2"),
                       "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", "{""output"":{""@OK"":false}}",
                       "SP_UPDATE_IDCONTO_RIGA_ALL", "{""error"":""timeout""}")
        Programma(Function(principale, n)
                      Chiama(principale.A012_Scontrino1, "UnisciTavolo_REMOTA", 5001L, 5002L)
                      Return False
                  End Function)
        Assert.Single(Chiamate("SP_UPDATE_IDCONTO_RIGA_ALL"))
        Assert.Empty(Chiamate("SP_MAP_STATO_TAVOLI_ELIMINA_OCCUPAZIONE"))
        Assert.Empty(Chiamate("SP_LEGGI_CONTO").Where(Function(c) c.Contains("""value"":5001}")))
    End Sub

    ''' <summary>
    ''' A ShopRelax payment event (type 19) for bill 5001 whose product cannot be dispensed (no
    ''' motor holds it): the request is answered with the dispensing's failure code, not 1, and the
    ''' bill is not closed.
    ''' </summary>
    <Fact>
    Public Sub ShopRelax_ErogazioneFallita_ContoNonChiuso()
        Assert.Contains("RESPONSE = -10", EventoShopRelax())
        Assert.Empty(Chiamate("SP_EVENTI_SQL_INSERT").Where(Function(c) c.Contains("""value"":5001")))
    End Sub

    ''' <summary>
    ''' The same event when the product's motor row has no motor id: the dispensing stops on the
    ''' error, the request is answered with the failure code -20, not 1, and the bill is not closed.
    ''' </summary>
    <Fact>
    Public Sub ShopRelax_ErroreInErogazione_ContoNonChiuso()
        Assert.Contains("RESPONSE = -20", EventoShopRelax("SP_GMVENDING_ARTICOLI_GET_MOTORS", Tabella("IDMOTOR:int", "null")))
        Assert.Empty(Chiamate("SP_EVENTI_SQL_INSERT").Where(Function(c) c.Contains("""value"":5001")))
    End Sub

    ''' <summary>
    ''' A ShopRelax payment event (type 19) for bill 5001, with the other answers given, run by the
    ''' receipt's event check; returns the update that answers the request.
    ''' </summary>
    Private Function EventoShopRelax(ParamArray risposte As String()) As String
        ScriviRisposte({"SP_EVENTI_SQL_SELECT", Tabella("ID:bigint|DATA|TIPO:int|VALORE:bigint|PRODOTTO|COMANDO|RICHIESTA|MATRICOLA|POSTAZIONE",
                                                        "1,""x"",19,5001,""SHOPRELAX|SATISPAY"",""CASH"",""77"",""M1"",""P1""")}.Concat(risposte).ToArray())
        Programma(Function(principale, n)
                      Chiama(principale.A012_Scontrino1, "VerificaEventiSQL")
                      Return False
                  End Function)
        Return Chiamate("UPDATE.SHOPRELAX_REQUESTS").Single()
    End Function

End Class
