Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The registry screens of jobs 11-14 that RegistriesTests and SweepregTests leave out: each test
''' runs the program (Banco.Programma), opens the screen by its route on the main window's panel as
''' the user does, does its main action on the screen and reads what reached stubs/SqlServerStandIn.
''' </summary>
Public Class AnagraficheTests
    Inherits Banco

    ''' <summary>The modules some screens need (BAR for C05, EDICOLA for E01-E06), taken back after each test.</summary>
    Public Overrides Sub Dispose()
        Guardian._Mod_BAR = False
        Guardian._Mod_EDICOLA = False
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the program with the answers given, sets the panel, clicks the button carrying the code
    ''' and hands the screen of type T that opens, once 'pronto' (its first load, on a timer) holds,
    ''' to 'azione'; each keypad gets the next entry of 'tastierino', each report window's template
    ''' path goes to 'modelli'. Returns the boxes shown from then on.
    ''' </summary>
    Private Overloads Function Percorso(Of T As Form)(ByVal pannello As A010_Principale.StatiPanDin, ByVal codice As String, ByVal azione As Action(Of T),
                                          ByVal risposte As String(), Optional ByVal altre As Action(Of Form) = Nothing,
                                          Optional ByVal impostazioni As String() = Nothing, Optional ByVal pronto As Func(Of T, Boolean) = Nothing,
                                          Optional ByVal tastierino As Queue(Of String) = Nothing, Optional ByVal modelli As List(Of String) = Nothing) As String()
        Installa()
        ScriviRisposte(risposte)
        Dim prima As Integer = 0
        Dim messaggi As List(Of String) = Programma(
            Function(principale, n)
                If n = 1 Then
                    prima = _messaggi.Count
                    Banco.Percorso(principale, pannello, codice)
                    Return True
                End If
                Dim schermo As T = Application.OpenForms.OfType(Of T)().Single()
                If pronto IsNot Nothing AndAlso Not pronto(schermo) Then Return True
                azione(schermo)
                Return False
            End Function, altre, tastierino, impostazioni, modelli:=modelli)
        Return messaggi.Skip(prima).ToArray()
    End Function

    ''' <summary>
    ''' Job 11, operator types (A024, A08): a type with two permissions ticked is saved with the next
    ''' progressive number and the counter moved on; an empty name is refused.
    ''' </summary>
    <Fact>
    Public Sub TipologieOperatori_NuovaTipologiaSalvataConIPermessi()
        Dim messaggi As String() = Percorso(Of A024_TipologieOperatori)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A08",
            Sub(a024)
                a024._bnInserisce.PerformClick()
                a024._txtDenominazione.Text = "CASSIERE SERALE"
                a024._ChkLstPermessiAbilitati.SelectedItem = "MAIN_VENDITA"
                a024._ChkLstPermessiAbilitati.SelectedItem = "TASTO_ARTICOLI"
                a024._bnInserisce.PerformClick()
                a024._bnAnnulla.PerformClick()
            End Sub,
            {"SP_SELECT_PROGID_TIPOLOGIEOPERATORI", "{""output"":{""@progid"":5}}",
             "SP_INSERT_TIPOLOGIEOPERATORI", "{""rowsAffected"":1}"})
        Assert.Equal({Localizzazione._DG("88880558")}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_TIPOLOGIEOPERATORI").Single()
        Assert.Equal("""CASSIERE SERALE""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""5""", Valore(inserimento, "@progid"))
        Assert.Equal("true", Valore(inserimento, "@MAIN_VENDITA"))
        Assert.Equal("true", Valore(inserimento, "@TASTO_ARTICOLI"))
        Assert.Equal("false", Valore(inserimento, "@MAIN_ANAGRAFICHE"))
        Assert.Equal("5", Valore(Chiamate("SP_INSERT_CONTATORETIPOLOGIEOPERATORI").Single(), "@count"))
    End Sub

    ''' <summary>
    ''' Posts the action to the window once 'pronta' holds, checked every 100 ms by a timer (so that
    ''' the boxes a load shows are answered meanwhile); its error ends Programma's run.
    ''' </summary>
    Private Sub Quando(ByVal finestra As Form, ByVal pronta As Func(Of Boolean), ByVal azione As Action)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   If Not pronta() Then Exit Sub
                                   timer.Dispose()
                                   Posta(finestra, azione)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>A click on a grid cell, as the mouse gives it.</summary>
    Private Shared Sub Clic(ByVal griglia As DataGridView, ByVal colonna As Integer, ByVal riga As Integer)
        Evento(griglia, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(colonna, riga, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
    End Sub

    ''' <summary>
    ''' Job 11, variants (A045, A09): the list loads; a variant typed in the insert row's cells is
    ''' saved by Enter (mode 1, its price read with the comma), one with no name is not; the unit
    ''' cell takes no typing; the listed one is deleted.
    ''' </summary>
    <Fact>
    Public Sub Varianti_NuovaVarianteSalvataEEliminata()
        Dim info As New List(Of String)
        Dim messaggi As String() = Percorso(Of A045_AnagraficheVarianti)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A09",
            Sub(a045)
                Dim griglia As DataGridView = a045._dgvVarianti
                griglia.EndEdit()
                Clic(griglia, 13, griglia.Rows.Count - 1)
                info.Add(a045._lblInfo.Text)
                ' typed as the user does: the price, then the name and Enter (the unit cell takes no typing)
                griglia.CurrentCell = griglia.Rows(0).Cells("ColUDMAARTICOLOSFUSO")
                Assert.False(griglia.IsCurrentCellInEditMode)
                griglia.CurrentCell = griglia.Rows(griglia.Rows.Count - 1).Cells("ColPPOS")
                Assert.True(griglia.IsCurrentCellInEditMode)
                griglia.EditingControl.Text = "0,50"
                griglia.CurrentCell = griglia.Rows(griglia.Rows.Count - 1).Cells("ColDENOMINAZIONE")
                Assert.True(griglia.IsCurrentCellInEditMode)
                griglia.EditingControl.Text = "DOPPIO"
                Evento(griglia.EditingControl, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                info.Add(a045._lblInfo.Text)
                Clic(griglia, 13, 0)
                info.Add(a045._lblInfo.Text)
            End Sub,
            {"SP_VARIANTI_SELECT_DGW", ListaVarianti,
             "SP_VARIANTI_INSERT_UPDATE", "{""output"":{""@ESITO"":0,""@CODICEVARIANTE"":""V2""}}"},
            pronto:=Function(a045) a045._dgvVarianti.Rows.Count > 0)
        Assert.Equal({"Eliminare definitivamente la variante?"}, messaggi)
        Assert.Equal({"Valorizzare la Denominazione...", "Nuova variante DOPPIO INSERITA.", "Variante SENZA ZUCCHERO ELIMINATA."}, info.ToArray())
        Dim inserimento As String = Chiamate("SP_VARIANTI_INSERT_UPDATE").Single()
        Assert.Equal("""DOPPIO""", Valore(inserimento, "@DENOMINAZIONE"))
        Assert.Equal("1", Valore(inserimento, "@MODE"))
        Assert.Equal("0.5", Valore(inserimento, "@PREZZOP"))
        Assert.Equal("""V1""", Valore(Chiamate("SP_VARIANTI_DELETE").Single(), "@codVariante").Replace(" ", ""))
    End Sub

    ''' <summary>The variants list of A045 (SP_VARIANTI_SELECT_DGW): V1, SENZA ZUCCHERO.</summary>
    Private Shared ReadOnly ListaVarianti As String = Tabella("CODVARIANTE|DENOMINAZIONE|VARIAZIONE_POS:float|VARIAZIONE_NEG:float|VARIAZIONE_POS_1:float|VARIAZIONE_POS_2:float|" &
        "VARIAZIONE_POS_3:float|VARIAZIONE_POS_4:float|CODARTICOLOSFUSO|QTAINUDMASFUSO:float|UDMAARTICOLOSFUSO|ARTICOLOSFUSOCONSUMATO", """V1"",""SENZA ZUCCHERO"",0,0,0,0,0,0,"""",0,"""",""""")

    ''' <summary>Job 11, variants (A045): a new variant the database fails to save is not reported as inserted.</summary>
    <Fact>
    Public Sub Varianti_SalvataggioFallito_NonDaInserita()
        Dim info As String = Nothing
        Dim messaggi As String() = Percorso(Of A045_AnagraficheVarianti)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A09",
            Sub(a045)
                Dim griglia As DataGridView = a045._dgvVarianti
                griglia.EndEdit()
                griglia.Rows(griglia.Rows.Count - 1).Cells("ColDENOMINAZIONE").Value = "DOPPIO"
                Clic(griglia, 13, griglia.Rows.Count - 1)
                info = a045._lblInfo.Text
            End Sub,
            {"SP_VARIANTI_SELECT_DGW", ListaVarianti, "SP_VARIANTI_INSERT_UPDATE", "{""error"":""connessione persa""}"},
            pronto:=Function(a045) a045._dgvVarianti.Rows.Count > 0)
        Assert.Single(messaggi)
        Assert.Equal("", info)
    End Sub

    ''' <summary>
    ''' Job 11, variants (A045): a click on the name of the saved variant's third article opens the
    ''' search, and the article picked there is linked to that variant.
    ''' </summary>
    <Fact>
    Public Sub Varianti_ArticoloAggiuntoDallaRigaArticoli_LegatoAllaVariante()
        Dim messaggi As String() = Percorso(Of A045_AnagraficheVarianti)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A09",
            Sub(a045)
                a045._dgvVarianti.CurrentCell = a045._dgvVarianti.Rows(0).Cells("ColDENOMINAZIONE")
                Clic(a045._dgvArticoliAssociati, 1, 2)
            End Sub,
            {"SP_VARIANTI_SELECT_DGW", ListaVarianti,
             "SP_VARIANTI_ARTICOLI_ASSOCIATI", Tabella("CODE|DENOMINAZIONE|CODICE", """A1"",""CAFFE"",""F1""", """A2"",""TE"",""F2""", """A3"",""LATTE"",""F3"""),
             "SP_VARIANTI_ARTICOLI_ASSOCIABILI_SELECT_FULL", Tabella("CODARTICOLO|DENOMINAZIONE|CODARTFOR", """A4"",""CIOCCOLATA"",""F4""")},
            altre:=Sub(f)
                       If TypeOf f Is X010_RicercaGeneralizzata Then
                           Dim ricerca As X010_RicercaGeneralizzata = CType(f, X010_RicercaGeneralizzata)
                           ricerca._txtRicerca.Text = "CIOC"
                           Evento(ricerca._pcbCheck, "OnClick", EventArgs.Empty)
                           ricerca.Close()
                       End If
                   End Sub,
            pronto:=Function(a045) a045._dgvVarianti.Rows.Count > 0)
        Assert.Empty(messaggi)
        Dim associazione As String = Chiamate("SP_VARIANTI_ASSOCIAZIONE").Single()
        Assert.Equal("""V1""", Valore(associazione, "@codeVariante").Replace(" ", ""))
        Assert.Equal("""A4""", Valore(associazione, "@codeArticolo").Replace(" ", ""))
    End Sub

    ''' <summary>
    ''' Job 11, variant links (A046, from A045's button): the grid loads with no error box; the
    ''' variants of the first article are copied to the clipboard and pasted on the second, which
    ''' gets the link (mode 0).
    ''' </summary>
    <Fact>
    Public Sub AssociazioniVarianti_CopiaEIncollaSullArticolo()
        Dim appunti As Integer = -1
        Dim messaggi As String() = Percorso(Of A045_AnagraficheVarianti)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A09",
            Sub(a045) a045._btnGestioneAssociazioni.PerformClick(),
            {"SP_VARIANTI_ARTICOLI_ASSOCIATI_ALL", "{""results"":[{""columns"":[""CODICEARTICOLO"",""ARTICOLO"",""CODARTFOR"",""CODICEVARIANTE"",""VARIANTE""]," &
                 """rows"":[[""A1"",""CAFFE"",""F1"",""V1"",""SENZA ZUCCHERO""],[""A2"",""TE"",""F2"","""",""""]]}]}"},
            altre:=Sub(f)
                       Dim a046 As A046_AssociazioniVariantiArticoli = TryCast(f, A046_AssociazioniVariantiArticoli)
                       If a046 Is Nothing Then Exit Sub
                       ' once its first load (on a timer) has filled the grid
                       Quando(a046, Function() a046._dgvARTICOLIVARIANTI.Rows.Count > 0,
                           Sub()
                               a046._dgvARTICOLIVARIANTI.Rows(0).Selected = True
                               a046._btnCopyOnClipboard.PerformClick()
                               appunti = a046._dgvCLIPBOARD.Rows.Count
                               a046._dgvARTICOLIVARIANTI.Rows(1).Selected = True
                               a046._btnCopyFromClipboard.PerformClick()
                               a046._btnChiudi.PerformClick()
                           End Sub)
                   End Sub)
        Assert.Empty(messaggi)
        Assert.Equal(1, appunti)
        Dim associazione As String = Chiamate("SP_VARIANTI_ASSOCIAZIONE").Single()
        Assert.Equal("""V1""", Valore(associazione, "@codeVariante").Replace(" ", ""))
        Assert.Equal("""A2""", Valore(associazione, "@codeArticolo").Replace(" ", ""))
        Assert.Equal("0", Valore(associazione, "@MODE"))
    End Sub

    ''' <summary>
    ''' Job 12, suppliers (A040, C01): a supplier with no name is refused; named, with the town
    ''' picked from the list its prefix finds and the payment from its list, it is saved with the
    ''' next progressive number, the short name taken from the name, and the counter moved on.
    ''' </summary>
    <Fact>
    Public Sub Fornitori_NuovoFornitoreSalvatoColComuneScelto()
        Dim messaggi As String() = Percorso(Of A040_Fornitori)(A010_Principale.StatiPanDin.PERSONE, "C01",
            Sub(a040)
                a040._txtVia.Text = "VIA ROMA 1"
                a040._txtIva.Text = "01234567890"
                a040._txtCodFiscale.Text = "01234567890"
                Evento(a040._cmbPagamenti, "OnDropDown", EventArgs.Empty)
                a040._cmbPagamenti.SelectedItem = "BONIFICO"
                a040._txt_comune.Text = "MIL"
                Evento(a040._txt_comune, "OnKeyUp", New KeyEventArgs(Keys.L))
                a040._dgv_ListaComuni.CurrentCell = a040._dgv_ListaComuni.Rows(0).Cells("DESCRIZIONE")
                Clic(a040._dgv_ListaComuni, a040._dgv_ListaComuni.CurrentCell.ColumnIndex, 0)
                a040._bnInserisce.PerformClick()
                a040._txtDenominazione.Text = "ROSSI SRL"
                a040._bnInserisce.PerformClick()
            End Sub,
            {"SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE", "{""results"":[{""columns"":[""DENOMINAZIONE""],""rows"":[[""CONTANTI""],[""BONIFICO""]]}]}",
             "SP_NEW_SELECT_COMUNE_BY_PREFISSO", "{""results"":[{""columns"":[""CODICE"",""DESCRIZIONE"",""CAP"",""PROV"",""IDRIGA:int""],""rows"":[[""F205"",""MILANO"",""20121"",""MI"",1]]}]}",
             "SP_SELECT_PROGID_FORNITORI", "{""output"":{""@progid"":12}}",
             "SP_INSERT_FORNITORI", "{""rowsAffected"":1,""output"":{""@code"":""F0012""}}"})
        Assert.Equal({Localizzazione._DG("00320504")}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_FORNITORI").Single()
        Assert.Equal("""ROSSI SRL""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""ROSSI SRL""", Valore(inserimento, "@nomebreve"))
        Assert.Equal("""F205""", Valore(inserimento, "@codcomune"))
        Assert.Equal("""BONIFICO""", Valore(inserimento, "@tipologiapagamento"))
        Assert.Equal("""01234567890""", Valore(inserimento, "@piva"))
        Assert.Equal("""12""", Valore(inserimento, "@progid"))
        Assert.Equal("12", Valore(Chiamate("SP_INSERT_CONTATOREFORNITORI").Single(), "@count"))
        Assert.Empty(Chiamate("SP_INSERT_COMUNE_ON_FLY"))
    End Sub

    ''' <summary>
    ''' Job 12, suppliers (A040, C01): the IBAN typed names under it the bank's agency that its ABI
    ''' and CAB find; an agency stored with no contacts (RECAPITO null) is named without them.
    ''' </summary>
    <Fact>
    Public Sub Fornitori_LIbanNominaLAgenziaSenzaRecapito()
        Dim banca As String = Nothing
        Dim messaggi As String() = Percorso(Of A040_Fornitori)(A010_Principale.StatiPanDin.PERSONE, "C01",
            Sub(a040)
                a040._txtIBan.Text = "IT60X0542811101000000123456"
                Evento(a040._txtIBan, "OnKeyUp", New KeyEventArgs(Keys.D6))
                banca = a040._txtBanca.Text
            End Sub,
            {"Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_BY_ABICAB", Tabella("BANCA|AGENZIA|INDIRIZZO|CAP|COMUNE|PROVINCIA|RECAPITO:nvarchar(250)",
                                                                    """BPER BANCA"",""FILIALE 11"",""VIA ROMA 1"",""20121"",""MILANO"",""MI"",null")})
        Assert.Empty(messaggi)
        Assert.Equal("BPER BANCA" & vbNewLine & "FILIALE 11" & vbNewLine & "VIA ROMA 1" & vbNewLine & "20121 MILANO MI", banca)
        Assert.Contains("""value"":""0542811101""", Chiamate("Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_BY_ABICAB").Single())
    End Sub

    ''' <summary>
    ''' Job 12, carriers (A044, C04): a tariff that is not a number is refused; a carrier with its
    ''' tariff written with the comma is saved with the next progressive number, the counter moved on.
    ''' </summary>
    <Fact>
    Public Sub Vettori_NuovoVettoreSalvatoConLaTariffa()
        Dim messaggi As String() = Percorso(Of A044_Vettori)(A010_Principale.StatiPanDin.PERSONE, "C04",
            Sub(a044)
                a044._txtDenominazione.Text = "TRASPORTI VERDI"
                a044._cmbComune.Text = "MILANO"
                a044._txtTariffaVettore.Text = "dodici"
                a044._bnInserisce.PerformClick()
                a044._txtTariffaVettore.Text = "12,50"
                a044._bnInserisce.PerformClick()
            End Sub,
            {"SP_SELECT_PROGID_VETTORI", "{""output"":{""@progid"":3}}",
             "SP_INSERT_VETTORI", "{""rowsAffected"":1}"})
        Assert.Equal({Localizzazione._DG("00720509")}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_VETTORI").Single()
        Assert.Equal("""TRASPORTI VERDI""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""MILANO""", Valore(inserimento, "@nomecomune"))
        Assert.Equal("12.5", Valore(inserimento, "@tariffavettore"))
        Assert.Equal("""3""", Valore(inserimento, "@progid"))
        Assert.Equal("""3""", Valore(Chiamate("SP_INSERT_CONTATOREVETTORI").Single(), "@count"))
    End Sub

    ''' <summary>
    ''' Job 13, payment types (A061, D02): an empty name is refused; a name is saved trimmed, visible,
    ''' with the next progressive number, the counter moved on.
    ''' </summary>
    <Fact>
    Public Sub Pagamenti_NuovaTipologiaSalvata()
        Dim messaggi As String() = Percorso(Of A061_Pagamenti)(A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, "D02",
            Sub(a061)
                a061._bnInserisce.PerformClick()
                a061._txtDenominazione.Text = " SATISPAY "
                a061._chkVisibile.Checked = True
                a061._bnInserisce.PerformClick()
            End Sub,
            {"SP_SELECT_PROGID_TIPOLOGIEPAGAMENTI", "{""output"":{""@progid"":9}}",
             "SP_INSERT_TIPOLOGIEPAGAMENTI", "{""rowsAffected"":1}"})
        Assert.Equal({Localizzazione._DG("88880557")}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_TIPOLOGIEPAGAMENTI").Single()
        Assert.Equal("""SATISPAY""", Valore(inserimento, "@denominazione"))
        Assert.Equal("true", Valore(inserimento, "@visibile"))
        Assert.Equal("""9""", Valore(inserimento, "@progid"))
        Assert.Equal("9", Valore(Chiamate("SP_INSERT_CONTATORETIPOLOGIEPAGAMENTI").Single(), "@count"))
    End Sub

    ''' <summary>
    ''' Job 13, municipalities (A064, D05): a name the prefix search does not find opens the insert;
    ''' a town with no CAP is refused; complete, it is saved with its fields trimmed.
    ''' </summary>
    <Fact>
    Public Sub Comuni_NuovoComuneSalvato()
        Dim messaggi As String() = Percorso(Of A064_Comuni)(A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, "D05",
            Sub(a064)
                a064._txtCodice.Text = "Z999"
                a064._txtDescrizione.Text = "BORGO NUOVO "
                Evento(a064._txtDescrizione, "OnKeyUp", New KeyEventArgs(Keys.Space)) ' no town of that name: the insert opens
                a064._txtProvincia.Text = "MI"
                a064._txtPrefisso.Text = "02"
                a064._bnInserisce.PerformClick()
                a064._txtCAP.Text = "20100"
                a064._bnInserisce.PerformClick()
            End Sub, {})
        Assert.Equal({"Campi Mancanti."}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_COMUNE").Single()
        Assert.Equal("""Z999""", Valore(inserimento, "@codice"))
        Assert.Equal("""BORGO NUOVO""", Valore(inserimento, "@descrizione"))
        Assert.Equal("""20100""", Valore(inserimento, "@cap"))
        Assert.Equal("""02""", Valore(inserimento, "@pref"))
    End Sub

    ''' <summary>The SQL text of a journal line of a text batch.</summary>
    Private Shared Function Testo(ByVal chiamata As String) As String
        Return Text.RegularExpressions.Regex.Match(chiamata, """text"":""([^""]*)""").Groups(1).Value
    End Function

    ''' <summary>The columns of PROMOZIONI (sys.columns: name, type id) that Queen reads for A048.</summary>
    Friend Shared ReadOnly ColonnePromozioni As String = "{""results"":[{""columns"":[""name:nvarchar(128)"",""system_type_id:tinyint""],""rows"":[" &
        String.Join(",", {"DENOMINAZIONE:231", "NOTE:231", "CODENTITATIPO:231", "TIPO:56", "VALORE1:106", "VALORE2:106", "ATTIVA:104", "SEMPRE:104", "RISERVATA:104", "DAL:61", "AL:61"}.
            Select(Function(c) "[""" & c.Split(":"c)(0) & """," & c.Split(":"c)(1) & "]")) & "]}]}"

    ''' <summary>
    ''' Job 11, promotions (A048, A11 with PROMOZIONI_State): an empty name is refused; a 10 %
    ''' discount on everything, its value typed on the keypad, is saved through Queen with the next
    ''' ID and the fields in the order of the table's columns, then read back.
    ''' </summary>
    <Fact>
    Public Sub Promozioni_NuovaPromozioneSalvata()
        Dim messaggi As String() = Percorso(Of A048_Promozioni)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A11",
            Sub(a048)
                a048._btnInserisciAggiorna.PerformClick()
                a048._txtDenominazione.Text = "SCONTO CAFFE"
                a048._btnScontoPercentuale.PerformClick()
                Evento(a048._lblValore, "OnClick", EventArgs.Empty)
                a048._btnInserisciAggiorna.PerformClick()
            End Sub,
            {"SELECT.columns", ColonnePromozioni,
             "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}",
             "INSERT.PROMOZIONI", "{""rowsAffected"":1}",
             "SELECT.PROMOZIONI", "{""results"":[{""columns"":[""ID:int"",""AUX"",""DEFAULTVALUE:bit"",""STATICO:bit"",""UTENTE"",""CREATEDON:datetime"",""LASTMODIFIED:datetime"",""ELIMINATO:bit""," &
                 """DENOMINAZIONE"",""NOTE"",""CODENTITATIPO"",""TIPO:int"",""VALORE1:decimal(10,2)"",""VALORE2:decimal(10,2)"",""ATTIVA:bit"",""SEMPRE:bit"",""RISERVATA:bit"",""DAL:datetime"",""AL:datetime""]," &
                 """rows"":[[7,"""",false,false,"""",""2026-01-01 00:00:00"",""2026-01-01 00:00:00"",false,""SCONTO CAFFE"","""","""",11,10,0,true,true,false,""2026-01-01 00:00:00"",""2026-01-01 00:00:00""]]}]}"},
            impostazioni:={"//PROMOZIONI_State", "True"}, tastierino:=New Queue(Of String)({"10"}))
        Assert.Equal({"Inserire una DENOMINAZIONE valida."}, messaggi)
        ' SELECT.PROMOZIONI answers both the next number (first column of the first row) and the read-back
        Assert.Equal(2, Chiamate("SELECT.PROMOZIONI").Length)
        Dim oggi As String = Now.Day & "/" & Now.Month & "/" & Now.Year & " 0:0:0"
        Dim inserimento As String = Testo(Chiamate("INSERT.PROMOZIONI").Single())
        Assert.StartsWith("INSERT INTO PROMOZIONI VALUES (UPPER('|------|       7'),", inserimento)
        Assert.EndsWith(",'SCONTO CAFFE','','',11,10,0,'True','True','False','" & oggi & "','" & oggi & "');", inserimento)
        Assert.Single(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' Job 11, reserved promotions (A049, from A048's button): applying with no promotion is
    ''' refused; the promotion found by the search is given to the customers of the CAP chosen
    ''' (their old one removed first), not to the others.
    ''' </summary>
    <Fact>
    Public Sub PromozioniRiservate_PromozioneDataAiClientiDelCap()
        Dim messaggi As String() = Percorso(Of A048_Promozioni)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A11",
            Sub(a048) a048._btnPromozioniRiservate.PerformClick(),
            {"SELECT.columns", ColonnePromozioni,
             "PROMOZIONI_SELECT_PROMOZIONI_CLIENTI", "{""results"":[{""columns"":[""IDCLIENTE"",""DENOMINAZIONE"",""SESSO"",""ETA:int"",""PROFESSIONE"",""CAP"",""TIPOLOGIA""]," &
                 """rows"":[[""C0001"",""ROSSI"",""M"",40,"""",""20121"",""PRIVATI""],[""C0002"",""BIANCHI"",""F"",30,"""",""00100"",""PRIVATI""]]}]}",
             "PROMOZIONI_SELECT_FULL", "{""results"":[{""columns"":[""ID"",""DENOMINAZIONE"",""STATO"",""VALIDITA"",""SCONTO""],""rows"":[[""PRO     7"",""SCONTO CAFFE"",""SI"",""SEMPRE"",""10 %""]]}]}"},
            altre:=Sub(f)
                       If TypeOf f Is A049_PromozioniRiservate Then
                           Dim a049 As A049_PromozioniRiservate = CType(f, A049_PromozioniRiservate)
                           a049._btnApplica.PerformClick()
                           Evento(a049._lblPROMOZIONE, "OnClick", EventArgs.Empty)
                           a049._rdbCITTA_CAP.Checked = True
                           a049._txtCITTA_CAP.Text = "20121"
                           a049._btnApplica.PerformClick()
                           a049._btnChiudi.PerformClick()
                       ElseIf TypeOf f Is X010_RicercaGeneralizzata Then
                           Dim ricerca As X010_RicercaGeneralizzata = CType(f, X010_RicercaGeneralizzata)
                           ricerca._txtRicerca.Text = "SCONTO"
                           Evento(ricerca._pcbCheck, "OnClick", EventArgs.Empty)
                       End If
                   End Sub,
            impostazioni:={"//PROMOZIONI_State", "True"})
        Assert.Equal({"Selezionare una promozione.", "Applicare la promozione secondo i criteri selezionati?"}, messaggi)
        Assert.Equal("""SCONTO""", Valore(Chiamate("PROMOZIONI_SELECT_FULL").Last(), "@filtro"))
        Assert.Equal({"DELETE FROM PROMOZIONI_CLIENTI WHERE IDCLIENTE = 'C0001';"}, Chiamate("DELETE.PROMOZIONI_CLIENTI").Select(AddressOf Testo))
        Assert.Equal({"INSERT INTO PROMOZIONI_CLIENTI VALUES ('PRO     7','C0001');"}, Chiamate("INSERT.PROMOZIONI_CLIENTI").Select(AddressOf Testo))
    End Sub

    ''' <summary>
    ''' Job 11, reserved promotions (A049) with an age filter: a customer with no age recorded does
    ''' not match it and the customers after it still get the promotion.
    ''' </summary>
    <Fact>
    Public Sub PromozioniRiservate_ClienteSenzaEta_NonFermaGliAltri()
        Dim messaggi As String() = Percorso(Of A048_Promozioni)(A010_Principale.StatiPanDin.ANAGRAFICHE, "A11",
            Sub(a048) a048._btnPromozioniRiservate.PerformClick(),
            {"SELECT.columns", ColonnePromozioni,
             "PROMOZIONI_SELECT_PROMOZIONI_CLIENTI", "{""results"":[{""columns"":[""IDCLIENTE"",""DENOMINAZIONE"",""SESSO"",""ETA:int"",""PROFESSIONE"",""CAP"",""TIPOLOGIA""]," &
                 """rows"":[[""C0001"",""ROSSI"",""M"",null,"""",""20121"",""PRIVATI""],[""C0002"",""BIANCHI"",""F"",30,"""",""00100"",""PRIVATI""]]}]}",
             "PROMOZIONI_SELECT_FULL", "{""results"":[{""columns"":[""ID"",""DENOMINAZIONE"",""STATO"",""VALIDITA"",""SCONTO""],""rows"":[[""PRO     7"",""SCONTO CAFFE"",""SI"",""SEMPRE"",""10 %""]]}]}"},
            altre:=Sub(f)
                       If TypeOf f Is A049_PromozioniRiservate Then
                           Dim a049 As A049_PromozioniRiservate = CType(f, A049_PromozioniRiservate)
                           Evento(a049._lblPROMOZIONE, "OnClick", EventArgs.Empty)
                           a049._rdbETA_MaggioreUgualeA.Checked = True ' at least 18
                           a049._btnApplica.PerformClick()
                           a049._btnChiudi.PerformClick()
                       ElseIf TypeOf f Is X010_RicercaGeneralizzata Then
                           Dim ricerca As X010_RicercaGeneralizzata = CType(f, X010_RicercaGeneralizzata)
                           ricerca._txtRicerca.Text = "SCONTO"
                           Evento(ricerca._pcbCheck, "OnClick", EventArgs.Empty)
                       End If
                   End Sub,
            impostazioni:={"//PROMOZIONI_State", "True"})
        Assert.Equal({"Applicare la promozione secondo i criteri selezionati?"}, messaggi)
        Assert.Equal({"INSERT INTO PROMOZIONI_CLIENTI VALUES ('PRO     7','C0002');"}, Chiamate("INSERT.PROMOZIONI_CLIENTI").Select(AddressOf Testo))
    End Sub

    ''' <summary>
    ''' Job 12, meal-voucher issuers (A043, C05): an issuer with no name is refused; named, with the
    ''' town picked from the list, the payment and a denomination from the catalogue, it is saved with
    ''' the next progressive number, its denomination linked to the code it got, the counter moved on.
    ''' </summary>
    <Fact>
    Public Sub EmittentiBuoniPasto_NuovoEmittenteSalvatoColTaglio()
        Guardian._Mod_BAR = True ' the module the activation grants for meal vouchers
        Dim messaggi As String() = Percorso(Of A043_EmittentiBuoniPasto)(A010_Principale.StatiPanDin.PERSONE, "C05",
            Sub(a043)
                Evento(a043._cmbPagamenti, "OnDropDown", EventArgs.Empty)
                a043._cmbPagamenti.SelectedItem = "BONIFICO"
                a043._txt_comune.Text = "MIL"
                Evento(a043._txt_comune, "OnKeyUp", New KeyEventArgs(Keys.L))
                a043._dgv_ListaComuni.CurrentCell = a043._dgv_ListaComuni.Rows(0).Cells("DESCRIZIONE")
                Clic(a043._dgv_ListaComuni, a043._dgv_ListaComuni.CurrentCell.ColumnIndex, 0)
                a043._tabAnagrafica.SelectedTab = a043._pageTagli
                a043._lstAnaTagli.SelectedIndex = 0
                Evento(a043._lstAnaTagli, "OnClick", EventArgs.Empty)
                a043._bnAggiungiTaglio.PerformClick()
                a043._bnInserisce.PerformClick()
                a043._txtDenominazione.Text = "TICKET ITALIA"
                a043._bnInserisce.PerformClick()
            End Sub,
            {"SP_SELECT_TAGLIBUONIPASTO", "{""results"":[{""columns"":[""DENOMINAZIONE""],""rows"":[[""5,29""]]}]}",
             "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE", "{""results"":[{""columns"":[""DENOMINAZIONE""],""rows"":[[""CONTANTI""],[""BONIFICO""]]}]}",
             "SP_NEW_SELECT_COMUNE_BY_PREFISSO", "{""results"":[{""columns"":[""CODICE"",""DESCRIZIONE"",""CAP"",""PROV"",""IDRIGA:int""],""rows"":[[""F205"",""MILANO"",""20121"",""MI"",1]]}]}",
             "SP_SELECT_PROGID_EMITTENTIBUONIPASTO", "{""output"":{""@progid"":4}}",
             "SP_INSERT_EMITTENTIBUONIPASTO", "{""rowsAffected"":1,""output"":{""@code"":""E0004""}}"})
        Assert.Equal({Localizzazione._DG("00250501")}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_EMITTENTIBUONIPASTO").Single()
        Assert.Equal("""TICKET ITALIA""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""F205""", Valore(inserimento, "@codcomune"))
        Assert.Equal("""BONIFICO""", Valore(inserimento, "@tipologiapagamento"))
        Assert.Equal("""4""", Valore(inserimento, "@progid"))
        Assert.Equal("4", Valore(Chiamate("SP_INSERT_CONTATOREEMITTENTIBUONIPASTO").Single(), "@count"))
        Dim taglio As String = Chiamate("SP_INSERT_EMITTENTI_TAGLIBUONIPASTO").Single()
        Assert.Equal("""E0004""", Valore(taglio, "@codEmittente").Replace(" ", ""))
        Assert.Equal("5.29", Valore(taglio, "@taglio"))
        Assert.Single(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' Job 12, customers (A041, C02): a valid partita IVA makes the customer a legal person, whose
    ''' name the electronic-invoice check then asks for ("Denominazione non corretta." with only
    ''' surname and name); named, with type, town picked from the list and nation IT, it is saved
    ''' with the next progressive number, the counter moved on and its billing cost set.
    ''' </summary>
    <Fact>
    Public Sub Clienti_NuovoClienteSalvato()
        Dim messaggi As String() = Percorso(Of A041_Clienti)(A010_Principale.StatiPanDin.PERSONE, "C02",
            Sub(a041)
                Evento(a041._cmbTipologiaCliente, "OnDropDown", EventArgs.Empty)
                a041._cmbTipologiaCliente.SelectedItem = "AZIENDE"
                a041._txtCognome.Text = "ROSSI"
                a041._txtNome.Text = "MARIO"
                a041._txtVia.Text = "VIA ROMA 1"
                a041._txtIva.Text = "01234567897"
                a041._txt_comune.Text = "MIL"
                Evento(a041._txt_comune, "OnKeyUp", New KeyEventArgs(Keys.L))
                a041._dgv_ListaComuni.CurrentCell = a041._dgv_ListaComuni.Rows(0).Cells("DESCRIZIONE")
                Clic(a041._dgv_ListaComuni, a041._dgv_ListaComuni.CurrentCell.ColumnIndex, 0)
                a041._bnInserisce.PerformClick()
                a041._txtDenominazione.Text = "ROSSI MARIO SRL"
                a041._bnInserisce.PerformClick()
            End Sub,
            {"SP_SELECT_DENOMINAZIONI_TIPOLOGIECLIENTI", "{""results"":[{""columns"":[""DENOMINAZIONE""],""rows"":[[""PRIVATI""],[""AZIENDE""]]}]}",
             "SELECT.Z0_ARCHIVIO_NAZIONI", "{""results"":[{""columns"":[""CODICE"",""DESCRIZIONE""],""rows"":[[""IT"",""ITALIA""]]}]}",
             "SP_SELECT_ARTICOLI_SINGOLI", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[]}]}",
             "SP_NEW_SELECT_COMUNE_BY_PREFISSO", "{""results"":[{""columns"":[""CODICE"",""DESCRIZIONE"",""CAP"",""PROV"",""IDRIGA:int""],""rows"":[[""F205"",""MILANO"",""20121"",""MI"",1]]}]}",
             "SP_SELECT_PROGID_CLIENTI", "{""output"":{""@progid"":21}}",
             "SP_INSERT_CLIENTI", "{""rowsAffected"":1,""output"":{""@code"":""C0021""}}",
             "SP_CLIENTI_GESTIONE_COSTI_FATTURAZIONE", "{""output"":{""@esito"":true}}"})
        Assert.Equal({"Denominazione non corretta."}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_CLIENTI").Single()
        Assert.Equal("""ROSSI MARIO SRL""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""01234567897""", Valore(inserimento, "@piva"))
        Assert.Equal("""F205""", Valore(inserimento, "@codcomune"))
        Assert.Equal("""AZIENDE""", Valore(inserimento, "@tipologiacliente"))
        Assert.Equal("""21""", Valore(inserimento, "@progid"))
        Assert.Equal("21", Valore(Chiamate("SP_INSERT_CONTATORECLIENTI").Single(), "@count"))
        Assert.Equal("false", Valore(inserimento, "@ADE_PersonaFisica"))
        Assert.Equal("""C0021""", Valore(Chiamate("SP_CLIENTI_GESTIONE_COSTI_FATTURAZIONE").Single(), "@codcliente").Trim())
        Assert.Single(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' Job 13, shifts (A063, D04): the stored shifts are listed; a shift the procedure refuses (its message) moves no counter;
    ''' accepted, it is inserted upper-cased and trimmed with its hours, the next progressive number
    ''' and price list L1, and the counter moved on.
    ''' </summary>
    <Fact>
    Public Sub Turni_NuovoTurnoInserito()
        Dim turno As String = Nothing
        Dim messaggi As String() = Percorso(Of A063_Turni)(A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, "D04",
            Sub(a063)
                turno = CStr(a063._dgvTurni("DENOMINAZIONE", 0).Value)
                a063._txtDenominazione.Text = " serale "
                a063._dtp_OraInizio.Value = Today.AddHours(18)
                a063._dtp_OraFine.Value = Today.AddHours(23).AddMinutes(30).AddSeconds(40)
                a063._bn_Inserisci.PerformClick()
                ScriviRisposte("SP_NEW_TURNI_INSERT_RIGA", "{""output"":{""@msg"":""""}}")
                a063._bn_Inserisci.PerformClick()
            End Sub,
            {"SP_SELECT_PROGID_TURNI", "{""output"":{""@progid"":6}}",
             "SP_NEW_TURNI_SELECT", Tabella("CODTURNO|DENOMINAZIONE|INIZIO:datetime|FINE:datetime|PREDEFINITO:bit|LISTINO", """5"",""MATTINO"",""1900-01-01 08:00:00"",""1900-01-01 13:00:00"",true,""LISTINO 1"""),
             "SP_NEW_TURNI_INSERT_RIGA", "{""output"":{""@msg"":""Orari sovrapposti a un altro turno.""}}"})
        Assert.Equal({"Orari sovrapposti a un altro turno."}, messaggi)
        Assert.Equal("MATTINO", turno)
        Dim inserimento As String = Chiamate("SP_NEW_TURNI_INSERT_RIGA").Last()
        Assert.Equal("""SERALE""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""" & Today.ToString("yyyy-MM-dd") & " 18:00:00.000""", Valore(inserimento, "@inizio"))
        Assert.Equal("""" & Today.ToString("yyyy-MM-dd") & " 23:30:00.000""", Valore(inserimento, "@fine"))
        Assert.Equal("""6""", Valore(inserimento, "@progid"))
        Assert.Equal("""L1""", Valore(inserimento, "@codlistino"))
        Assert.Equal("6", Valore(Chiamate("SP_INSERT_CONTATORETURNI").Single(), "@count"))
    End Sub

    ''' <summary>
    ''' Job 14, newsstand articles (A050, E01): a scanned barcode (13 digits, then the issue) loads
    ''' its article; with no title the update is refused; with a new title and price it is updated
    ''' and committed.
    ''' </summary>
    <Fact>
    Public Sub AnagraficaEdicola_ArticoloLettoEAggiornato()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim messaggi As String() = Percorso(Of A050_AnagraficaEdicola)(A010_Principale.StatiPanDin.EDICOLA, "E01",
            Sub(a050)
                a050._txtCodiceABarre.Text = "977112000000102"
                Evento(a050._txtCodiceABarre, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                a050._txtDenominazione.Text = ""
                a050._bnInserisci.PerformClick()
                a050._txtDenominazione.Text = "SETTIMANALE SPORT"
                a050._txtPrezzoVendita.Text = "2,50"
                a050._bnInserisci.PerformClick()
            End Sub,
            {"SELECT_ARTICOLO_EDICOLA_BY_BARCODE_USCITA", "{""output"":{""@codinforete"":""ED0001""}}",
             "SP_SELECT_ARTICOLI_EDICOLA_BYCODE", "{""results"":[{""columns"":[""PREZZOVENDITA:float"",""TITOLO"",""SOTTOTITOLO"",""UBICAZIONE"",""PERMANENZA"",""BARCODE"",""BARCODEUSCITA"",""CODICEINFORETE"",""IMMAGINE"",""IDFORMATO:int""," &
                 """CODICETESTATA"",""PREZZOACQUISTO:float"",""DATAPUBBLICAZIONE:datetime"",""GIACENZAINIZIALE:float"",""GIACENZAATTUALE:float"",""ANNOTAZIONI"",""CODICEARTICOLO""]," &
                 """rows"":[[2.0,""SPORT"","""",""BANCO"",""7"",""9771120000001"",""02"",""INF01"","""",0,""T01"",1.4,""2026-12-01 00:00:00"",10,8,"""",""ED0001""]]}]}",
             "SP_UPDATE_ARTICOLI_EDICOLA", "{""rowsAffected"":1}"})
        Assert.Equal({Localizzazione._DG("00060507")}, messaggi)
        Dim lettura As String = Chiamate("SELECT_ARTICOLO_EDICOLA_BY_BARCODE_USCITA").First()
        Assert.Equal("""9771120000001""", Valore(lettura, "@codeBarcode").Trim())
        Assert.Equal("""02""", Valore(lettura, "@uscita").Trim())
        Dim aggiornamento As String = Chiamate("SP_UPDATE_ARTICOLI_EDICOLA").Single()
        Assert.Equal("""ED0001""", Valore(aggiornamento, "@codArticolo").Trim())
        Assert.Equal("""SETTIMANALE SPORT""", Valore(aggiornamento, "@titolo"))
        Assert.Equal("2.5", Valore(aggiornamento, "@prezzovendita"))
        Assert.Equal("1.4", Valore(aggiornamento, "@prezzoacquisto"))
        Assert.Equal("""20261201""", Valore(aggiornamento, "@dataPubblicazione"))
        Assert.Single(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' Job 14, newsstand distribution (A052, E03): a product found by its title cannot be added
    ''' before a customer is chosen; with the customer picked from the list (shown once its search
    ''' box has the focus) it is added with the quantity typed on the keypad, and the distribution,
    ''' its delivery note shown from the install's template, is saved under the code the procedure
    ''' gives, in one transaction.
    ''' </summary>
    <Fact>
    Public Sub DistribuzioneEdicola_NuovaDistribuzioneSalvata()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim lista As Boolean = False
        Dim modelli As New List(Of String)
        Dim messaggi As String() = Percorso(Of A052_EdicolaDistribuzione)(A010_Principale.StatiPanDin.EDICOLA, "E03",
            Sub(a052)
                a052._txtRicercaProdotto.Text = "SPORT"
                a052._btnAggiungi.PerformClick()
                a052._txtRicercaCliente.Focus()
                lista = a052._lstRicercaCliente.Visible
                a052._lstRicercaCliente.SelectedIndex = 0
                a052._btnAggiungi.PerformClick()
                a052._btnInserisciDistribuzione.PerformClick()
            End Sub,
            {"SP_SELECT_CLIENTI_FORSCONTRINO", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""C0007"",""BAR CENTRALE""]]}]}",
             "SP_RALRETOR_SELECT_PRODOTTI_EDICOLA", "{""results"":[{""columns"":[""RIGA:int"",""CODINFORETE"",""BARCODE"",""BARCODEUSCITA"",""TITOLO"",""SOTTOTITOLO"",""CODARTICOLO"",""GIACENZA:float""]," &
                 """rows"":[[1,""INF01"",""9771120000001"",""02"",""SPORT"",""SETTIMANALE"",""ED0001"",10]]}],""output"":{""@righe"":1}}",
             "SP_REV_GIACENZE_PRODOTTI_GET_GIACENZE", "{""output"":{""@giacenza"":10,""@giacenzaSfuso"":0,""@giacenzaInConfezioni"":0}}",
             "SP_RALRETOR_GET_PREZZO_ACQUISTO", "{""output"":{""@prezzo"":1.4}}",
             "SP_RALRETOR_GET_PREZZO_VENDITA", "{""output"":{""@prezzo"":2}}",
             "SP_SELECT_ANNOTAZIONI_CLIENTE_FROM_CODICE", "{""output"":{""@ANNOTAZIONI"":""""}}",
             "SP_RALRETOR_AUTOINCID_DISTRIBUZIONI_SATELLITI", "{""output"":{""@code"":""EV0001""}}"},
            tastierino:=New Queue(Of String)({"3"}), modelli:=modelli)
        Assert.Equal({Localizzazione._DG("00240520"), Localizzazione._DG("00240527")}, messaggi) ' no customer; the confirmation after the note
        Assert.True(lista)
        Assert.Equal({Path.Combine(_radice, "Reports", "Templates", "EDICOLAtemplates", "Bolla_in_uscita.rpt")}, modelli.Select(Function(m) FileDelModello(m)))
        Dim riga As String = Chiamate("SP_RALRETOR_INSERT_DISTRIBUZIONI_SATELLITI").Single()
        Assert.Equal("""EV0001""", Valore(riga, "@CODEVASIONE").Trim())
        Assert.Equal("""C0007""", Valore(riga, "@CODCLIENTE").Trim())
        Assert.Equal("""INF01""", Valore(riga, "@CODINFORETE"))
        Assert.Equal("3.0", Valore(riga, "@QTAEVASA"))
        Assert.Single(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' Job 14, newsstand returns (A052, E03): a return of 2 of the 10 copies of a delivery prints its
    ''' return note from the install's template; the row update the procedure refuses rolls the return
    ''' back with its error, and the 8 copies not returned are then not rung up on the till.
    ''' </summary>
    <Fact>
    Public Sub DistribuzioneEdicola_ResaNonSalvataNonVaInCassa()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim modelli As New List(Of String)
        Dim messaggi As String() = Percorso(Of A052_EdicolaDistribuzione)(A010_Principale.StatiPanDin.EDICOLA, "E03",
            Sub(a052)
                a052._txtRicercaCliente.Focus()
                a052._lstRicercaCliente.SelectedIndex = 0
                a052._lsvDistribuzioniCliente.Items(0).Selected = True
                a052._lsvDistribuzione.Items(0).Selected = True
                Evento(a052._lsvDistribuzione, "OnClick", EventArgs.Empty)
                a052._btnEffettuaResa.PerformClick()
            End Sub,
            {"SP_SELECT_CLIENTI_FORSCONTRINO", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""C0007"",""BAR CENTRALE""]]}]}",
             "SP_RALRETOR_SELECT_PRODOTTI_EDICOLA", "{""results"":[{""columns"":[""RIGA:int"",""CODINFORETE"",""BARCODE"",""BARCODEUSCITA"",""TITOLO"",""SOTTOTITOLO"",""CODARTICOLO"",""GIACENZA:float""],""rows"":[]}],""output"":{""@righe"":0}}",
             "SP_RALRETOR_SELECT_DISTRIBUZIONI_SATELLITI", Tabella("CODEVASIONE|DATA:datetime", """EV0001"",""2026-12-01 00:00:00"""),
             "SP_RALRETOR_SELECT_DETTAGLIO_DISTRIBUZIONI_SATELLITI", Tabella("CODEVASIONE|CODCLIENTE|DATA:datetime|CODINFORETE|CODARTICOLO|BARCODE|BARCODEUSCITA|TITOLO|SOTTOTITOLO|QTAFORNITA:float|QTARESA:float|QTAVENDUTA:float|RESAEFFETTUATA:bit|DATARESA:datetime|NUMERORESA:bigint",
                                                                             """EV0001"",""C0007"",""2026-12-01 00:00:00"",""INF01"",""ED0001"",""9771120000001"",""02"",""SPORT"",""SETTIMANALE"",10,0,0,false,""2026-12-01 00:00:00"",0"),
             "SP_REV_GIACENZE_PRODOTTI_GET_GIACENZE", "{""output"":{""@giacenza"":10,""@giacenzaSfuso"":0,""@giacenzaInConfezioni"":0}}",
             "SP_RALRETOR_GET_PREZZO_ACQUISTO", "{""output"":{""@prezzo"":1.4}}",
             "SP_RALRETOR_GET_PREZZO_VENDITA", "{""output"":{""@prezzo"":2}}",
             "SP_SELECT_ANNOTAZIONI_CLIENTE_FROM_CODICE", "{""output"":{""@ANNOTAZIONI"":""""}}",
             "SP_RALRETOR_GET_NEXT_NUMERO_RESA", "{""output"":{""@nextNumero"":3}}",
             "SP_RALRETOR_UPDATE_DISTRIBUZIONI_SATELLITI", "{""error"":""Distribuzione bloccata da un'altra cassa.""}"},
            tastierino:=New Queue(Of String)({"2"}), modelli:=modelli)
        Assert.Equal({Localizzazione._DG("00240526")}, messaggi)
        Assert.Equal({Path.Combine(_radice, "Reports", "Templates", "EDICOLAtemplates", "Bolla_di_resa.rpt")}, modelli.Select(Function(m) FileDelModello(m)))
        Dim riga As String = Chiamate("SP_RALRETOR_UPDATE_DISTRIBUZIONI_SATELLITI").Single()
        Assert.Equal("2.0", Valore(riga, "@QTARESA"))
        Assert.Equal("8.0", Valore(riga, "@QTAVENDUTA"))
        Assert.Single(Chiamate("rollback"))
        Assert.Empty(Chiamate("commit"))
        Assert.Empty(Chiamate("SP_CHECK_CODARTICOLO_EDICOLA")) ' the till's lookup of an article rung up
    End Sub

    ''' <summary>
    ''' Job 14, newsstand imports (A053, E04): with only the illustrated papers ticked the list of a
    ''' day is asked with filter 2; its rows fill the grid and the totals come from the procedure.
    ''' </summary>
    <Fact>
    Public Sub ImportazioniEdicola_ListaDelGiornoConITotali()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim righe As Integer = -1, totali As String = ""
        Percorso(Of A053_EdicolaImportazioniRalretor)(A010_Principale.StatiPanDin.EDICOLA, "E04",
            Sub(a053)
                a053._chk_illustrati.Checked = True
                a053._chk_quotidiani.Checked = False
                a053._dtp_data_import.Value = New Date(2026, 12, 1)
                a053._bn_esegui.PerformClick()
                righe = a053._dgv_lista.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
                totali = a053._txt_ntestate.Text & "|" & a053._txt_ncopie.Text & "|" & a053._txt_totalevendite.Text
            End Sub,
            {"SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI", "{""results"":[{""columns"":[""GIACENZAINIZIALE:float"",""GIACENZAATTUALE:float"",""titolo"",""sottotitolo"",""barcode"",""barcodeuscita"",""prezzovendita:float"",""datapubblicazione:datetime"",""permanenza""]," &
                 """rows"":[[10,8,""SPORT"","""",""9771120000001"",""02"",2.5,""2026-12-01 00:00:00"",""7""],[5,5,""MODA"","""",""9771130000002"",""01"",4,""2026-12-01 00:00:00"",""30""]]}]," &
                 """output"":{""@tot_testate"":2,""@tot_copie"":15,""@tot_vendite"":14.5}}"})
        Dim lista As String = Chiamate("SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI").Single()
        Assert.Equal("2", Valore(lista, "@check"))
        Assert.Equal("""2026-12-01 00:00:00.000""", Valore(lista, "@data"))
        Assert.Equal(2, righe)
        Assert.Equal("2|15|14,500000000", totali) ' the sales total as the decimal(18,9) output reads
    End Sub

    ''' <summary>
    ''' Job 14, newsstand imports (A053, E04): the preview of the listed day asks the list again and
    ''' loads its template from the install's report templates, with no error box.
    ''' </summary>
    <Fact>
    Public Sub ImportazioniEdicola_AnteprimaColModelloDellInstallazione()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim modelli As New List(Of String)
        Dim messaggi As String() = Percorso(Of A053_EdicolaImportazioniRalretor)(A010_Principale.StatiPanDin.EDICOLA, "E04",
            Sub(a053)
                a053._bn_esegui.PerformClick()
                a053._bnAnteprima.PerformClick()
            End Sub,
            {"SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI", "{""results"":[{""columns"":[""GIACENZAINIZIALE:float"",""GIACENZAATTUALE:float"",""titolo"",""sottotitolo"",""barcode"",""barcodeuscita"",""prezzovendita:float"",""datapubblicazione:datetime"",""permanenza""]," &
                 """rows"":[[10,8,""SPORT"","""",""9771120000001"",""02"",2.5,""2026-12-01 00:00:00"",""7""]]}],""output"":{""@tot_testate"":1,""@tot_copie"":10,""@tot_vendite"":2.5}}"}, modelli:=modelli)
        Assert.Empty(messaggi)
        Assert.Equal({Path.Combine(_radice, "Reports", "Templates", "ReportTemplates", "ReportLISTA_RALRETOR.rpt")}, modelli.Select(Function(m) FileDelModello(m)))
        Assert.Equal(2, Chiamate("SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI").Length)
    End Sub

    ''' <summary>
    ''' Job 14, SmartEDI (A058, E06 with SMARTEDI_ENABLED_TYPE 2): the sales export reads the
    ''' settings, asks the sales of its DL and PV and writes them as fixed-width records, the sign
    ''' last (type 2), to the sales file, kept in the backup folder (no FTP host: no upload).
    ''' </summary>
    <Fact>
    Public Sub SmartEdi_VenditeEsportateSulFile()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim cartella As String = Path.Combine(_radice, "smartedi")
        Percorso(Of A058_EdicolaSmartEDI)(A010_Principale.StatiPanDin.EDICOLA, "E06", Sub(a058) a058._bn_export.PerformClick(),
            RisposteVenditeSmartEdi(cartella, ""),
            impostazioni:={"//SMARTEDI_ENABLED_TYPE", "2"})
        Dim movimenti As String = Chiamate("SP_SMARTEDI_MOVIMENTI").Single()
        Assert.Equal("2", Valore(movimenti, "@tipoExport"))
        Assert.Equal("""D01""", Valore(movimenti, "@dl"))
        Assert.Equal("""1234""", Valore(movimenti, "@pv"))
        ' DL, PV, IDTN code (12, zeros), EAN (13), issue (5), date (14), transaction (11), price (18, zeros), quantity (7, zeros), row, sign
        Dim copia As String = Directory.GetFiles(Path.Combine(cartella, "bck"), "VEN_BCK_*_1234" & Today.ToString("yyyyMMdd") & ".txt").Single()
        Assert.Equal({"D011234000000000567977112000000102   20261215103000T1         00000000000000025000000011+"}, File.ReadAllLines(copia))
        Assert.Empty(Directory.GetFiles(Path.Combine(cartella, "vendite")))
    End Sub

    ''' <summary>
    ''' Job 14, SmartEDI (A058, E06): sales given with an error in @msg are not exported; the error
    ''' is shown and no sales file is written.
    ''' </summary>
    <Fact>
    Public Sub SmartEdi_ErroreDellaProcedura_NessunFile()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim cartella As String = Path.Combine(_radice, "smartedi")
        Dim messaggi As String() = Percorso(Of A058_EdicolaSmartEDI)(A010_Principale.StatiPanDin.EDICOLA, "E06", Sub(a058) a058._bn_export.PerformClick(),
            RisposteVenditeSmartEdi(cartella, "PV SCONOSCIUTO"),
            impostazioni:={"//SMARTEDI_ENABLED_TYPE", "2"})
        Assert.Contains("PV SCONOSCIUTO", messaggi.Single())
        Assert.Empty(Directory.GetFiles(Path.Combine(cartella, "bck")))
    End Sub

    ''' <summary>
    ''' The answers for A058's sales export: the settings of the folder given (no FTP host, backup
    ''' on, DL D01, PV 1234) and one sale, with the procedure's @msg given.
    ''' </summary>
    Private Shared Function RisposteVenditeSmartEdi(ByVal cartella As String, ByVal msg As String) As String()
        Return {"SP_SMARTEDI_READSETTINGS", "{""results"":[{""columns"":[""TIPOFILE"",""PRODOTTIDIRECTORY"",""ART_KEYCLI"",""ART_KEYAZ"",""ART_UTENTE"",""ART_MARCA"",""ART_FORNITORE"",""ART_CATEGORIA"",""ART_GRUPPO"",""SCONTRINIDIRECTORY""," &
                 """FTPHOST"",""FTPUID"",""FTPPWD"",""FTPFOLDER_BOLLE"",""FTPFOLDER_VENDITE"",""BCKFILES:bit"",""BCKDIRECTORY"",""DL"",""PV""]," &
                 """rows"":[[""TXT"",""" & Path.Combine(cartella, "bolle") & """,""RET"",""001"",""OP001"",""M1"",""F1"",""C1"",""G1"",""" & Path.Combine(cartella, "vendite") & """," &
                 """"","""","""",""bolle"",""vendite"",true,""" & Path.Combine(cartella, "bck") & """,""D01"",""1234""]]}],""output"":{""@msg"":""""}}",
                "SP_SMARTEDI_MOVIMENTI", "{""results"":[{""columns"":[""IDTN"",""EAN"",""USCITA"",""DATAVENDITA"",""IDTRAN"",""PRZVEN"",""QTAVENDUTA"",""UNIVOCOPROGRIGA"",""SEGNO""]," &
                 """rows"":[[""D01|1234|567"",""9771120000001"",""02"",""20261215103000"",""T1"",""250"",""1"",""1"",""+""]]}]," &
                 """output"":{""@ultimaRigaScontriniDaEsportare"":42,""@msg"":""" & msg & """}}"}
    End Function

    ''' <summary>
    ''' Job 14, SmartEDI's delivery notes (A058, E06): the import lists the settings' FTP folder on
    ''' stubs/DeviceStandIns (ftp), fetches the note of its PV, takes it off the server and stores
    ''' its row, an issue not yet known, as a new article with its title and barcode, in one
    ''' committed transaction.
    ''' </summary>
    <Fact>
    Public Sub SmartEdi_BollaImportataDallFtp()
        Guardian._Mod_EDICOLA = True ' the newsstand module the activation grants
        Dim cartella As String = Path.Combine(_radice, "smartedi"), remota As String = Path.Combine(_dati, "ftp", "bolle")
        Directory.CreateDirectory(remota)
        ' one 316-character row: note date, DL, IDTN, EAN, issue, publication, type, title, subtitle, issue date, cover, VAT, prices (9+9 digits), quantity
        File.WriteAllText(Path.Combine(remota, "123420261215.txt"), "20261215D01000000000567977112000000102   000000001234S" & "SPORT".PadRight(100) & "SETTIMANALE".PadRight(100) &
                          "2026121500000042000000000014000000000000000020000000000000010 " & vbCrLf)
        Dim porta As String = AvviaStandInDispositivo("ftp", Path.Combine(_dati, "ftp.jsonl"), "--root """ & Path.Combine(_dati, "ftp") & """").Split(":"c).Last()
        Dim info As String = ""
        Dim messaggi As String() = Percorso(Of A058_EdicolaSmartEDI)(A010_Principale.StatiPanDin.EDICOLA, "E06",
            Sub(a058)
                a058._bn_import.PerformClick()
                info = a058._lblInfo.Text
            End Sub,
            {"SP_SMARTEDI_READSETTINGS", "{""results"":[{""columns"":[""TIPOFILE"",""PRODOTTIDIRECTORY"",""ART_KEYCLI"",""ART_KEYAZ"",""ART_UTENTE"",""ART_MARCA"",""ART_FORNITORE"",""ART_CATEGORIA"",""ART_GRUPPO"",""SCONTRINIDIRECTORY""," &
                 """FTPHOST"",""FTPUID"",""FTPPWD"",""FTPFOLDER_BOLLE"",""FTPFOLDER_VENDITE"",""BCKFILES:bit"",""BCKDIRECTORY"",""DL"",""PV""]," &
                 """rows"":[[""TXT"",""" & Path.Combine(cartella, "bolle") & """,""RET"",""001"",""OP001"",""M1"",""F1"",""C1"",""G1"",""" & Path.Combine(cartella, "vendite") & """," &
                 """127.0.0.1:" & porta & """,""edi"",""segreta"",""bolle"",""vendite"",false,"""",""D01"",""1234""]]}],""output"":{""@msg"":""""}}",
             "SP_CHECK_CODEINFORETE_IS_NOT_PRESENT_FOR_RALRETOR", "{""output"":{""@isNotPresent"":true}}",
             "SP_SELECT_PROGID_ARTICOLI", "{""output"":{""@progid"":77}}",
             "SP_INSERT_ARTICOLI_BY_RALRETOR", "{""output"":{""@code"":""RET0010000000077""}}"},
            impostazioni:={"//SMARTEDI_ENABLED_TYPE", "2"})
        Assert.Empty(messaggi)
        Assert.Equal("BOLLE IMPORTATE CORRETTAMENTE", info)
        Assert.Empty(Directory.GetFiles(remota))
        Dim articolo As String = Chiamate("SP_INSERT_ARTICOLI_BY_RALRETOR").Single()
        Assert.Equal("""SPORT""", Valore(articolo, "@denominazione"))
        Assert.Equal("""D01|1234|567""", Valore(articolo, "@codartfornitore"))
        Assert.Equal("1.4|2.0|10.0", Valore(articolo, "@prezzoacquisto") & "|" & Valore(articolo, "@prezzovendita") & "|" & Valore(articolo, "@qtaSingoli"))
        Assert.StartsWith("""" & Today.ToString("yyyy-MM-dd"), Valore(articolo, "@dataultimoaggiornamento"))
        Dim barcode As String = Chiamate("SP_INSERT_BARCODE_TESTATE").Single()
        Assert.Equal("""9771120000001""", Valore(barcode, "@barcode"))
        Assert.Equal("""+000010""", Valore(barcode, "@fornito"))
        Assert.Equal("""RET0010000000077""", Valore(Chiamate("SP_INSERT_ANAARTICOLI_RALRETOR").Single(), "@codarticolo"))
        Assert.Single(Chiamate("commit"))
    End Sub

End Class
