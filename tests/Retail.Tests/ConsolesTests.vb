Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Job 23, the beach console's dialogs (Z031 seasons, Z032 prices, Z033 period, Z034 prints,
''' Z035 conventions, Z036 packages), each opened by the console's own button in the running
''' program (the start behind the licence check, the login, the main window's X02 button), and
''' job 17's takings file screen (A214_AdE_Corrispettivi), the outcome list (A215) and the service
''' settings (A216). stubs/SqlServerStandIn answers from a data folder of the test's own.
''' </summary>
Public Class ConsolesTests
    Inherits Banco

    Public Sub New()
        Installa()
    End Sub

    Public Overrides Sub Dispose()
        Guardian._Mod_PLAYA = False
        Libreria_Impostazioni._VG_ADE_serviceEnabled = False
        Libreria_Impostazioni._VG_ADE_serviceType = 0
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the program (see Programma), opens the console with the main window's X02 button and
    ''' then calls the console's handler named (the click of one of its buttons), once the fields
    ''' of the dialog's table are given (colonne); the dialog it opens is handed to 'dialogo'.
    ''' </summary>
    Private Function Console(Of T As Form)(ByVal gestore As String, ByVal dialogo As Action(Of T), Optional ByVal tastierino As Queue(Of String) = Nothing,
                             Optional ByVal colonne As String = Nothing, Optional ByVal rapporti As List(Of String) = Nothing) As List(Of String)
        Return Programma(Sub(principale)
                             principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                             ' then the fields of the dialog's own table
                             If colonne IsNot Nothing Then ScriviRisposte("SELECT.columns", colonne)
                             Chiama(principale._panSELRILIAConsole, gestore, principale._panSELRILIAConsole, EventArgs.Empty)
                         End Sub, dialogo, tastierino, rapporti)
    End Function

    ''' <summary>
    ''' Runs the program (Banco.Programma) with the PLAYA module on and EXCELSIOR off and hands the
    ''' main window to 'apri'; each window of type T it opens is handed once to 'dialogo', the
    ''' keypads get the entries of 'tastierino'. The run ends once both returned (with no 'dialogo',
    ''' once 'apri' returned).
    ''' Returns the message boxes' texts (each confirmed).
    ''' </summary>
    Private Overloads Function Programma(Of T As Form)(ByVal apri As Action(Of A010_Principale), ByVal dialogo As Action(Of T), Optional ByVal tastierino As Queue(Of String) = Nothing,
                               Optional ByVal rapporti As List(Of String) = Nothing) As List(Of String)
        ' the bookings' fields, which the console reads as it opens (Queen reads a table's columns from sys.columns)
        AvviaServer("SELECT.columns", Campi("DAL", 61, "AL", 61, "STATO", 56, "PAGATO", 56, "ACCONTO", 56, "NOTE", 231, "CODSCONTRINO", 231, "CODCLIENTE", 231,
                                              "DENOMINAZIONE", 231, "IDPACCHETTO", 231, "IDCONVENZIONE", 231),
                    "SELECT.Z1_SELRILIA_IMPEGNI", Record("DAL:datetime|AL:datetime|STATO:int|PAGATO:int|ACCONTO:int|NOTE|CODSCONTRINO|CODCLIENTE|DENOMINAZIONE|IDPACCHETTO|IDCONVENZIONE",
                                                         """" & Date.Today.ToString("yyyy-MM-dd") & """,""" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & """,4,0,0,"""","""",""CLIGEN"","""","""","""""),
                    "Z1_SELRILIA_IMPEGNI_GET_CODE_CLIENTE_GENERICO", "{""output"":{""@CODE"":""CLIGEN""}}",
                    "Z1_SELRILIA_IMPEGNI_GET_PAGATO", "{""output"":{""@PAGATO"":false}}",
                    "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}")
        Guardian._Mod_PLAYA = True
        Dim finito As Boolean = False
        Return MyBase.Programma(ApriEAttendi(apri, Function() finito OrElse dialogo Is Nothing), Sub(f) If TypeOf f Is T AndAlso dialogo IsNot Nothing Then dialogo(CType(f, T)) : finito = True,
                                tastierino, {"//HIDCARDREADER_TIMESCAN", "500", "//EXCELSIOR_State", "False"}, rapporti:=rapporti, sbloccate:=True)
    End Function

    ''' <summary>The answer of sys.columns for a table: its fields (name, then type id: 61 datetime, 56 int, 106 decimal, 231 nvarchar).</summary>
    Private Shared Function Campi(ParamArray coppie As Object()) As String
        Return Tabella("name:nvarchar(128)|system_type_id:tinyint", Enumerable.Range(0, coppie.Length \ 2).Select(Function(i) """" & CStr(coppie(2 * i)) & """," & CStr(coppie(2 * i + 1))).ToArray())
    End Function

    ''' <summary>
    ''' The stand-in's answer to both of Queen's reads of a table: the next number (the first
    ''' column of the first row) and the record just written, with Queen's own fields and those given (name:type, joined by |).
    ''' </summary>
    Private Shared Function Record(ByVal campi As String, ByVal valori As String) As String
        Dim oggi As String = Date.Today.ToString("yyyy-MM-dd HH:mm:ss")
        Return Tabella("ID:int|AUX|DEFAULTVALUE:bit|STATICO:bit|UTENTE|CREATEDON:datetime|LASTMODIFIED:datetime|ELIMINATO:bit|" & campi, "3,""CASSA01"",false,false,"""",""" & oggi & """,""" & oggi & """,false," & valori)
    End Function

    ''' <summary>
    ''' Z035, the conventions (the console's CONVENZIONI button): a convention with no name is
    ''' refused; named, with a 15% discount typed on the keypad, it is inserted in
    ''' Z1_SELRILIA_CONVENZIONI under the next number with its name, notes and discount.
    ''' </summary>
    <Fact>
    Public Sub Convenzioni_InseritaConLoScontoDigitato()
        ScriviRisposte("SELECT.Z1_SELRILIA_CONVENZIONI", Record("DENOMINAZIONE|NOTE|TIPOVARIAZIONE:int|VARIAZIONE:decimal(10,2)", """Residenti"",""Comune di Rimini"",1,15"))
        Dim schermo As String = Nothing
        Dim messaggi As List(Of String) = Console(Of Z035_SELRILIA_Convenzioni)("_btnConvenzioni_Click",
                                                  Sub(f)
                                                      Dim z As Z035_SELRILIA_Convenzioni = CType(f, Z035_SELRILIA_Convenzioni)
                                                      z._btnInserisciAggiorna.PerformClick()
                                                      z._txtDenominazione.Text = "Residenti"
                                                      z._txtNote.Text = "Comune di Rimini"
                                                      z._rdbScontoPercentuale.Checked = True
                                                      Chiama(z, "_lblValore_Click", z._lblValore, EventArgs.Empty)
                                                      schermo = z._lblValore.Text
                                                      z._btnInserisciAggiorna.PerformClick()
                                                      z._btnChiudi.PerformClick()
                                                  End Sub, New Queue(Of String)({"15"}), colonne:=Campi("DENOMINAZIONE", 231, "NOTE", 231, "TIPOVARIAZIONE", 56, "VARIAZIONE", 106))
        Assert.Equal({"Inserire una DENOMINAZIONE valida."}, messaggi.ToArray())
        Assert.Equal("15", schermo)
        Dim inserita As String = Chiamate("INSERT.Z1_SELRILIA_CONVENZIONI").Single()
        Assert.Contains("VALUES (UPPER('", inserita)
        Assert.Contains(",'Residenti','Comune di Rimini',1,15);", inserita)
    End Sub

    ''' <summary>
    ''' Queen's insert without a transaction, as Z035 and Z036 save: two conventions inserted in turn
    ''' give back both connections each insert opens (its own and its read-back's), so the database
    ''' sees two logins in all.
    ''' </summary>
    <Fact>
    Public Sub Queen_InserimentiSenzaTransazione_ConnessioniRestituite()
        AvviaServer("SELECT.columns", Campi("DENOMINAZIONE", 231), "SELECT.Z1_SELRILIA_CONVENZIONI", Record("DENOMINAZIONE", """Residenti"""),
                    "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}")
        Dim convenzione As New Queen("Z1_SELRILIA_CONVENZIONI")
        For Each nome As String In {"Residenti", "Turisti"}
            convenzione.ID = ""
            convenzione("DENOMINAZIONE") = nome
            convenzione.Insert_DB()
        Next
        Assert.Equal(2, Chiamate("INSERT.Z1_SELRILIA_CONVENZIONI").Length)
        Assert.Equal(2, Chiamate("login").Length)
    End Sub

    ''' <summary>
    ''' Z036, the packages (the console's PACCHETTI button): one umbrella for two weeks, typed on
    ''' the keypads; a duration of 0 is refused, then the package is inserted in
    ''' Z1_SELRILIA_PACCHETTI with its contents, the season prices it starts with and its period.
    ''' </summary>
    <Fact>
    Public Sub Pacchetti_InseritoConOmbrelloneEPeriodo()
        ScriviRisposte("SELECT.Z1_SELRILIA_PACCHETTI", Record("DENOMINAZIONE|NOTE|N_OMB:int|N_TEN:int|N_CAB:int|N_PAR:int|N_GAM1:int|N_GAM2:int|N_GAM3:int|" &
                                                              "PRZ_BASSA:decimal|PRZ_MEDIOBASSA:decimal|PRZ_MEDIA:decimal|PRZ_MEDIOALTA:decimal|PRZ_ALTA:decimal|GSM:int|VALORE:int",
                                                              """Due settimane"","""",1,0,0,0,0,0,0,8,9,10,11,12,1,2"))
        Dim schermo As String = Nothing
        Dim messaggi As List(Of String) = Console(Of Z036_SELRILIA_Pacchetti)("_btnPack_Click",
                                                  Sub(f)
                                                      Dim z As Z036_SELRILIA_Pacchetti = CType(f, Z036_SELRILIA_Pacchetti)
                                                      z._txtDenominazione.Text = "Due settimane"
                                                      Chiama(z, "_lblOmbrellone_Click", z._lblOmbrellone, EventArgs.Empty)
                                                      z._btnSettimane.PerformClick()
                                                      Chiama(z, "_lblValore_Click", z._lblValore, EventArgs.Empty)
                                                      z._btnInserisciAggiorna.PerformClick()
                                                      Chiama(z, "_lblValore_Click", z._lblValore, EventArgs.Empty)
                                                      schermo = z._lblOmbrellone.Text & " x " & z._lblValore.Text
                                                      z._btnInserisciAggiorna.PerformClick()
                                                      z._btnChiudi.PerformClick()
                                                  End Sub, New Queue(Of String)({"1", "0", "2"}),
                                                  colonne:=Campi("DENOMINAZIONE", 231, "NOTE", 231, "N_OMB", 56, "N_TEN", 56, "N_CAB", 56, "N_PAR", 56, "N_GAM1", 56, "N_GAM2", 56, "N_GAM3", 56,
                                                                 "PRZ_BASSA", 106, "PRZ_MEDIOBASSA", 106, "PRZ_MEDIA", 106, "PRZ_MEDIOALTA", 106, "PRZ_ALTA", 106, "GSM", 56, "VALORE", 56))
        Assert.Equal({"La DURATA non può essere 0."}, messaggi.ToArray())
        Assert.Equal("1 x 2", schermo)
        Dim inserito As String = Chiamate("INSERT.Z1_SELRILIA_PACCHETTI").Single()
        Assert.Contains(",'Due settimane','',1,0,0,0,0,0,0,8,9,10,11,12,1,2);", inserito)
    End Sub

    ''' <summary>
    ''' Z033, the period (opened by the console's DAL label): 7 days typed on its keypad set the
    ''' console's period to today and the six days after (its end, exclusive, a week from today);
    ''' a count of 0 is not taken and leaves it so.
    ''' </summary>
    <Fact>
    Public Sub Periodo_SetteGiorniDaOggi()
        Dim giorni As String = Nothing, dal As Date, al As Date
        Dim messaggi As List(Of String) = Console(Of Z033_SELRILIA_SelezionePeriodo)("_lbl_SELRILIA_DAL_Click",
                                                  Sub(f)
                                                      Dim z As Z033_SELRILIA_SelezionePeriodo = CType(f, Z033_SELRILIA_SelezionePeriodo)
                                                      Dim console As Z030_SELRILIA_Console = Application.OpenForms.OfType(Of A010_Principale)().Single()._panSELRILIAConsole
                                                      z._btnPerGiorni.PerformClick()
                                                      z._btnPerGiorni.PerformClick()
                                                      giorni = console._lbl_SELRILIA_GIORNI_I.Text
                                                      dal = console.SELRILIA_DATA_DAL
                                                      al = console.SELRILIA_DATA_AL
                                                      z._btnChiudi.PerformClick()
                                                  End Sub, New Queue(Of String)({"7", "0"}))
        Assert.Empty(messaggi)
        Assert.Equal("7 Giorni", giorni)
        Assert.Equal(Date.Today, dal)
        Assert.Equal(Date.Today.AddDays(7), al)
    End Sub

    ''' <summary>
    ''' Z034, the beach's prints (the console's print button): the simplified sales of today (from
    ''' 00:00 to 23:59, as it opens) asked of Z1_SELRILIA_RPT_VENDITE_SEMPLIFICATA with the
    ''' articles the beach's objects sell as, and shown in the report window with the same period.
    ''' </summary>
    <Fact>
    Public Sub Stampe_VenditeDiOggi()
        ScriviRisposte("Z1_SELRILIA_RPT_VENDITE_SEMPLIFICATA", "{""results"":[{""columns"":[""DESCRIZIONE"",""QUANTITA:int"",""TOTALE:decimal(10,2)""],""rows"":[[""OMBRELLONE"",3,45.00]]}]}")
        Dim rapporti As New List(Of String)
        Dim messaggi As List(Of String) = Console(Of Z034_SELRILIA_Stampe)("_pbp_SelriliaStampe_Click",
                                                  Sub(f)
                                                      Dim z As Z034_SELRILIA_Stampe = CType(f, Z034_SELRILIA_Stampe)
                                                      z._btnEsegui.PerformClick()
                                                      ' (the viewer's modal loop, on a thread of its own, keeps the dialog off until it has ended)
                                                      Attendi(Function() rapporti.Count > 0 AndAlso z.Enabled)
                                                      z._btnChiudi.PerformClick()
                                                  End Sub, rapporti:=rapporti)
        Assert.Empty(messaggi)
        Dim vendite As String = Chiamate("Z1_SELRILIA_RPT_VENDITE_SEMPLIFICATA").Single()
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(vendite, "@initdate"))
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 23:59:00.000""", Valore(vendite, "@enddate"))
        Assert.Contains("dataInizioVendita=" & Date.Today.ToString(), rapporti)
        Assert.Contains("dataFineVendita=" & Date.Today.AddDays(1).AddMinutes(-1).ToString(), rapporti)
    End Sub

    ''' <summary>
    ''' Z034, the sales print when the database refuses it: the error is shown and, once the print's
    ''' thread has ended, the wait picture is hidden again.
    ''' </summary>
    <Fact>
    Public Sub Stampe_ErroreDelDatabaseNascondeLAttesa()
        ScriviRisposte("Z1_SELRILIA_RPT_VENDITE_SEMPLIFICATA", "{""error"":""Timeout scaduto""}")
        Dim attesa As Boolean = True
        Dim messaggi As List(Of String) = Console(Of Z034_SELRILIA_Stampe)("_pbp_SelriliaStampe_Click",
                                                  Sub(f)
                                                      Dim z As Z034_SELRILIA_Stampe = CType(f, Z034_SELRILIA_Stampe)
                                                      z._btnEsegui.PerformClick()
                                                      Dim stampa As Threading.Thread = CType(GetType(Z034_SELRILIA_Stampe).GetField("_mioThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(z), Threading.Thread)
                                                      Attendi(Function() Not stampa.IsAlive)
                                                      ' (the wait picture follows the count of prints loading at the timer's ticks)
                                                      Attendi(Function() False, 1)
                                                      attesa = z._picWait.Visible
                                                      z._btnChiudi.PerformClick()
                                                  End Sub)
        Assert.Single(messaggi)
        Assert.Contains("Timeout scaduto", messaggi(0))
        Assert.False(attesa)
    End Sub

    ''' <summary>
    ''' Z034's openings map (the map as the report prints it): an umbrella in the map's last column
    ''' (62) on its last printed line (AO, POS_Y 39) is printed there.
    ''' </summary>
    <Fact>
    Public Sub Stampe_AperturaOmbrelloneNellUltimaColonna()
        ScriviRisposte("Z1_SELRILIA_MAP_SELECT_BY_DAL_AL", Tabella("ID_OBJ|ID_OBJ_TYPE:smallint|OBJ_STATE:smallint|Z_ORDER:smallint|POS_X:int|POS_Y:int|TESTO_1|TESTO_2|TESTO_3|IDIMPEGNO|PAGATO:bit|DENOMINAZIONE",
                                                                   """OMB62"",1,0,0,62,39,""62"","""","""","""",false,"""""))
        Dim ultima As String = Nothing
        Dim messaggi As List(Of String) = Console(Of Z034_SELRILIA_Stampe)("_pbp_SelriliaStampe_Click",
                                                  Sub(f)
                                                      Dim z As Z034_SELRILIA_Stampe = CType(f, Z034_SELRILIA_Stampe)
                                                      Dim righe As DataTable = CType(Chiama(z, "GetDatiForStampaAperture", Date.Today, Date.Today, 3, "SELRILIA_APERTURE"), DataTable)
                                                      ultima = CStr(righe.Rows(34)("STRINGA"))
                                                      z._btnChiudi.PerformClick()
                                                  End Sub)
        Assert.Empty(messaggi)
        Assert.StartsWith(" AO", ultima)
        Assert.EndsWith(" . ", ultima)
    End Sub

    ''' <summary>
    ''' Z030, a booking taken to its bill: found by the console's search (X010), then the console's
    ''' exit button, which syncs it to the bill linked to it and goes to sales. With two loungers
    ''' (12 each) and a 10% agreement, the agreement's discount line is 10% of both, -2.40.
    ''' </summary>
    <Fact>
    Public Sub AlConto_ScontoConvenzioneSuDueSdraio()
        Dim oggi As String = """" & Date.Today.ToString("yyyy-MM-dd") & """,""" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & """"
        ScriviRisposte("Z1_SELRILIA_IMPEGNI_SELECT_FULL", Tabella("ID|DENOMINAZIONE|DALFRM|ALFRM", """3"",""Pren. cliente GEN"",""1"",""2"""),
                       "SELECT.Z1_SELRILIA_IMPEGNI@ID=3", Record("DAL:datetime|AL:datetime|STATO:int|PAGATO:int|ACCONTO:int|NOTE|CODSCONTRINO|CODCLIENTE|DENOMINAZIONE|IDPACCHETTO|IDCONVENZIONE",
                                                                 oggi & ",4,0,0,"""","""",""1LTAUA010"",""Pren. cliente GEN"","""",""7"""),
                       "SELECT.columns@object_id=Z1_SELRILIA_IMPEGNI_OGGETTI", Campi("IDIMPEGNO", 231, "ID_OBJ", 231, "DAL", 61, "AL", 61, "STATO", 56, "QUANTITA", 106, "TOTALE", 106, "ALIVA", 106),
                       "SELECT.Z1_SELRILIA_IMPEGNI_OGGETTI", Record("IDIMPEGNO|ID_OBJ|DAL:datetime|AL:datetime|STATO:int|QUANTITA:decimal|TOTALE:decimal|ALIVA:decimal", """3"",""GAM1""," & oggi & ",4,2,12,0"),
                       "SELECT.columns@object_id=Z1_SELRILIA_CONVENZIONI", Campi("DENOMINAZIONE", 231, "NOTE", 231, "TIPOVARIAZIONE", 56, "VARIAZIONE", 106),
                       "SELECT.Z1_SELRILIA_CONVENZIONI", Record("DENOMINAZIONE|NOTE|TIPOVARIAZIONE:int|VARIAZIONE:decimal(10,2)", """Residenti"","""",1,10"),
                       "Z1_SELRILIA_PREZZI_GET", "{""output"":{""@PREZZO"":12}}", "Z1_SELRILIA_LINK_IMPEGNI_CONTI_GET_IDCONTO", "{""output"":{""@IDCONTO"":1}}",
                       "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_GET_IDRIGA@IDIMPEGNOOGGETTO=GAM1", "{""output"":{""@IDRIGA"":11}}",
                       "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_GET_IDRIGA@IDIMPEGNOOGGETTO=CON", "{""output"":{""@IDRIGA"":12}}")
        Dim messaggi As List(Of String) = Programma(Of X010_RicercaGeneralizzata)(
            Sub(principale)
                principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                Dim console As Z030_SELRILIA_Console = principale._panSELRILIAConsole
                Chiama(console, "_btn_SELRILIA_Ricerca_Click", console._btn_SELRILIA_Ricerca, EventArgs.Empty)
                Evento(console._ppb_SelriliaExit, "OnClick", EventArgs.Empty)
            End Sub,
            Sub(ricerca)
                ricerca._txtRicerca.Text = "Pren. cliente GEN"
                Evento(ricerca._pcbCheck, "OnClick", EventArgs.Empty)
            End Sub)
        Assert.Empty(messaggi)
        Dim prezzo = Function(riga As String) Valore(Chiamate("SP_UPDATE_PREUNI_RIGA").Last(Function(c) Valore(c, "@IDRiga") = riga), "@prezzounitario")
        Assert.Equal({12D, -2.4D}, {prezzo("11"), prezzo("12")}.Select(Function(p) Decimal.Parse(p, Globalization.CultureInfo.InvariantCulture)))
    End Sub

    ''' <summary>
    ''' Job 23, the hotel's bookings (Z130 EXCELSIOR, X02 with EXCELSIOR on): three nights six months
    ''' ahead picked on the console's DAL and AL labels, rooms 101 and 102 (80 a night) booked and
    ''' saved into Z5_EXCELSIOR_IMPEGNI and Z5_EXCELSIOR_IMPEGNI_OGGETTI; the booking found again by
    ''' the search (X010) with its rooms and period, room 102 dropped and saved, then found and deleted.
    ''' </summary>
    <Fact>
    Public Sub Excelsior_PrenotazioneSalvataRitrovataCambiataEliminata()
        Dim dal As New Date(Date.Today.Year, (Date.Today.Month + 5) Mod 12 + 1, 10)
        Dim id = Function(n As Integer) Queen.IDPrefix & n.ToString().PadLeft(8)
        Dim data = Function(d As Date) """" & d.ToString("yyyy-MM-dd") & """"
        Dim meta As String = "ID|AUX|DEFAULTVALUE:bit|STATICO:bit|UTENTE|CREATEDON:datetime|LASTMODIFIED:datetime|ELIMINATO:bit|", riga As String = """"",false,false,"""",""2026-01-02"",""2026-01-02"",false,"
        Dim camera = Function(n As Integer) Tabella(meta & "IDIMPEGNO|ID_OBJ|DAL:datetime|AL:datetime|STATO:int|TOTALE:decimal|ALIVA:decimal",
                                                    """" & id(n) & """," & riga & """" & id(1) & """,""CA100" & n & """," & data(dal) & "," & data(dal.AddDays(3)) & ",4,240,0")
        ScriviRisposte("Z5_EXCELSIOR_MAP_SELECT_BY_DAL_AL", Tabella("ID_OBJ|ID_OBJ_TYPE:smallint|OBJ_STATE:smallint|TESTO_1|TESTO_2|TESTO_3|TESTO_4|IDIMPEGNO",
                                                                    """CA1001"",1,0,""PIANO 1"",""101"","""","""",""""", """CA1002"",1,0,""PIANO 1"",""102"","""","""","""""),
                       "SELECT.columns@object_id=Z5_EXCELSIOR_IMPEGNI", Campi("DAL", 61, "AL", 61, "STATO", 56, "PAGATO", 56, "ACCONTO", 56, "NOTE", 231, "CODSCONTRINO", 231, "CODCLIENTE", 231, "DENOMINAZIONE", 231),
                       "SELECT.columns@object_id=Z5_EXCELSIOR_IMPEGNI_OGGETTI", Campi("IDIMPEGNO", 231, "ID_OBJ", 231, "DAL", 61, "AL", 61, "STATO", 56, "TOTALE", 106, "ALIVA", 106),
                       "SELECT.Z5_EXCELSIOR_IMPEGNI", Tabella("N:int", "1"), "SELECT.Z5_EXCELSIOR_IMPEGNI_OGGETTI", Tabella("N:int", "1"),
                       "SELECT.Z5_EXCELSIOR_IMPEGNI@ID=" & id(1), Tabella(meta & "DAL:datetime|AL:datetime|STATO:int|PAGATO:int|ACCONTO:int|NOTE|CODSCONTRINO|CODCLIENTE|DENOMINAZIONE",
                                                                          """" & id(1) & """," & riga & data(dal) & "," & data(dal.AddDays(3)) & ",4,0,0,""Nessuna"","""",""CLIGEN"",""Pren. cliente GEN"""),
                       "SELECT.Z5_EXCELSIOR_IMPEGNI_OGGETTI@IDIMPEGNO=" & id(1), Tabella("ID", """" & id(1) & """", """" & id(2) & """"),
                       "SELECT.Z5_EXCELSIOR_IMPEGNI_OGGETTI@ID=" & id(1), camera(1), "SELECT.Z5_EXCELSIOR_IMPEGNI_OGGETTI@ID=" & id(2), camera(2),
                       "Z5_BELMEVEL_IMPEGNI_SELECT_FULL", Tabella("ID|DENOMINAZIONE|DALFRM|ALFRM", """" & id(1) & """,""Pren. cliente GEN"",""10"",""12"""),
                       "Z5_EXCELSIOR_IMPEGNI_GET_CODE_CLIENTE_GENERICO", "{""output"":{""@CODE"":""CLIGEN""}}", "Z5_EXCELSIOR_IMPEGNI_GET_PAGATO", "{""output"":{""@PAGATO"":false}}",
                       "Z5_EXCELSIOR_LINK_IMPEGNI_CONTI_GET_IDCONTO", "{""output"":{""@IDCONTO"":-1}}",
                       "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}", "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_UPDATE", "{""output"":{""@DEFAULTVALUE"":false}}")
        Guardian._Mod_PLAYA = True
        Dim giorniScelti As New Queue(Of Integer)({10, 12}), periodi As New List(Of String), mostrate As New List(Of String)
        Dim messaggi As List(Of String) = MyBase.Programma(
            Function(principale, n)
                Dim console As Z130_EXCELSIOR_Console = principale._panEXCELSIORConsole
                Dim pulsante = Function(nome As String) CType(console.Controls(nome), Button)
                Dim cerca = Sub()
                                Evento(console._lbl_Excelsior_INFO_I, "OnClick", EventArgs.Empty)
                                Dim scelte As Boolean() = CType(GetType(Z130_EXCELSIOR_Console).GetField("_SEL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(console), Boolean())
                                mostrate.Add(console._lbl_Excelsior_INFO_I.Text & ": " & String.Join(" ", Enumerable.Range(1, 50).Where(Function(i) scelte(i)).Select(Function(i) pulsante("BTN" & i.ToString("000")).Text)) &
                                             " " & console._lbl_Excelsior_DAL_I.Text & " " & console._lbl_Excelsior_AL_I.Text)
                            End Sub
                Select Case n
                    Case 1
                        principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                        periodi.Add(console._lbl_Excelsior_DAL_N.Text)
                        Evento(console._lbl_Excelsior_DAL_N, "OnClick", EventArgs.Empty)
                        Evento(console._lbl_Excelsior_AL_N, "OnClick", EventArgs.Empty)
                        periodi.AddRange({console._lbl_Excelsior_DAL_N.Text, console._lbl_Excelsior_AL_N.Text, console._lbl_Excelsior_GIORNI_N.Text})
                    Case 2
                        console._btn_Excelsior_Impegni.PerformClick()
                        pulsante("BTN001").PerformClick()
                        pulsante("BTN002").PerformClick()
                        console._btn_Excelsior_InsAgg_I.PerformClick()
                    Case 3
                        cerca()
                        pulsante("BTN002").PerformClick()
                        console._btn_Excelsior_InsAgg_I.PerformClick()
                    Case 4
                        ScriviRisposte("SELECT.Z5_EXCELSIOR_IMPEGNI_OGGETTI@IDIMPEGNO=" & id(1), Tabella("ID", """" & id(1) & """"))
                        cerca()
                        console._btn_Excelsior_Elimina_I.PerformClick()
                End Select
                Return n < 4
            End Function,
            Sub(f)
                If TypeOf f Is V025_CommonDataSelector Then
                    Dim selettore As V025_CommonDataSelector = CType(f, V025_CommonDataSelector)
                    CType(selettore.Controls.Find("_btnMese" & dal.Month, True)(0), Button).PerformClick()
                    Dim giorno As String = giorniScelti.Dequeue().ToString()
                    Enumerable.Range(1, 42).Select(Function(i) CType(selettore.Controls.Find("_btn" & i, True)(0), Button)).First(Function(b) b.Visible AndAlso b.Text = giorno).PerformClick()
                    selettore._bnConferma.PerformClick()
                ElseIf TypeOf f Is X010_RicercaGeneralizzata Then
                    Dim ricerca As X010_RicercaGeneralizzata = CType(f, X010_RicercaGeneralizzata)
                    ricerca._txtRicerca.Text = "Pren. cliente GEN"
                    Evento(ricerca._pcbCheck, "OnClick", EventArgs.Empty)
                End If
            End Sub, impostazioni:={"//EXCELSIOR_State", "True", "//EXCELSIOR_CA1_Prezzo", "80"}, sbloccate:=True)
        Dim periodo As String = "DAL " & F_Data.GetDataStandard(dal, 1) & vbCrLf & F_Data.GetNomeGiorno(dal.DayOfWeek) & " AL " & F_Data.GetDataStandard(dal.AddDays(2), 1) & vbCrLf & F_Data.GetNomeGiorno(dal.AddDays(2).DayOfWeek)
        Assert.Equal({"OGGI " & F_Data.GetDataStandard(Date.Today, 1) & vbCrLf & F_Data.GetNomeGiorno(Date.Today.DayOfWeek), periodo & " 3 g"}, {periodi(0), String.Join(" ", periodi.Skip(1))})
        Assert.Equal({"Pren. cliente GEN: 101 102 " & periodo, "Pren. cliente GEN: 101 " & periodo}, mostrate.ToArray())
        Assert.Equal({"Eliminare?"}, messaggi.ToArray())
        Dim testi = Function(chiave As String) Chiamate(chiave).Select(Function(c) CStr(Newtonsoft.Json.Linq.JObject.Parse(c)("text"))).ToArray()
        Dim sql = Function(d As Date) "'" & d.Day & "/" & d.Month & "/" & d.Year & " 0:0:0'"
        Assert.EndsWith("," & sql(dal) & "," & sql(dal.AddDays(3)) & ",4,0,0,'Nessuna','','CLIGEN','Pren. cliente GEN');", testi("INSERT.Z5_EXCELSIOR_IMPEGNI").Single())
        Assert.Equal({"CA1001", "CA1002"}, testi("INSERT.Z5_EXCELSIOR_IMPEGNI_OGGETTI").Select(Function(t) Text.RegularExpressions.Regex.Match(t, ",'" & Text.RegularExpressions.Regex.Escape(id(1)) & "','(CA100\d)'," & sql(dal) & "," & sql(dal.AddDays(3)) & ",4,240,0\);$").Groups(1).Value).ToArray())
        Dim cancellate = Function(tabella As String) testi("UPDATE." & tabella).Where(Function(t) t.Contains("ELIMINATO = 'True'")).Select(Function(t) Text.RegularExpressions.Regex.Match(t, "WHERE ID = '([^']*)'").Groups(1).Value).ToArray()
        Assert.Equal({id(2), id(1)}, cancellate("Z5_EXCELSIOR_IMPEGNI_OGGETTI"))
        Assert.Equal({id(1)}, cancellate("Z5_EXCELSIOR_IMPEGNI"))
        Assert.Empty(Chiamate("rollback"))
    End Sub

    ''' <summary>
    ''' What SqlBulkCopy asks of a table before it writes (the stand-in's SELECT.table): no open
    ''' transaction, the table's columns (its own identity first, then those given, name:type) and
    ''' their collations.
    ''' </summary>
    Private Shared Function Destinazione(ParamArray colonne As String()) As String
        Dim tutte As String() = {"ID:int identity"}.Concat(colonne).ToArray()
        Return "{""results"":[{""columns"":[""N:int""],""rows"":[[0]]},{""columns"":[" & String.Join(",", tutte.Select(Function(c) """" & c & """")) & "],""rows"":[]}," &
               "{""columns"":[""colid:int"",""name"",""tds_collation:varbinary(5)"",""collation_name""],""rows"":[" &
               String.Join(",", tutte.Select(Function(c, i) "[" & (i + 1) & ",""" & c.Split(":"c)(0) & """,null,null]")) & "]}]}"
    End Function

    ''' <summary>The rows the stand-in's journal shows written to the table by SqlBulkCopy.</summary>
    Private Function Scritte(ByVal tabella As String) As Newtonsoft.Json.Linq.JArray
        Return CType(Newtonsoft.Json.Linq.JObject.Parse(Chiamate("BULK." & tabella).Single())("rows"), Newtonsoft.Json.Linq.JArray)
    End Function

    ''' <summary>
    ''' Z031, the seasons (the console's STAGIONI button): the days saved load on the calendar; July
    ''' and August dragged with ALTA chosen become high season (2); a drag let go on 30 February, a
    ''' day that does not exist, changes nothing. Closing saves the year: the table is emptied and
    ''' the 366 days written again (day of the year from 0, season).
    ''' </summary>
    <Fact>
    Public Sub Stagioni_LugliAgostoInAltaStagione()
        ScriviRisposte("Z1_SELRILIA_STAGIONI_SELECT", "{""results"":[{""columns"":[""IDGIORNOANNO:int"",""IDSTAGIONE:smallint""],""rows"":[[31,-2],[364,1]]}]}",
                       "SELECT.Z1_SELRILIA_STAGIONI", Destinazione("IDGIORNOANNO:int", "IDSTAGIONE:smallint"))
        Dim messaggi As List(Of String) = Console(Of Z031_SELRILIA_Stagioni)("_btnStagioni_Click",
                                                  Sub(f)
                                                      Dim z As Z031_SELRILIA_Stagioni = CType(f, Z031_SELRILIA_Stagioni)
                                                      Dim griglia As DataGridView = z._dgvStagioni
                                                      Dim trascina = Sub(daColonna As Integer, daRiga As Integer, aColonna As Integer, aRiga As Integer)
                                                                         Dim clic As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
                                                                         Chiama(z, "_dgvStagioni_CellMouseDown", griglia, New DataGridViewCellMouseEventArgs(daColonna, daRiga, 5, 5, clic))
                                                                         Chiama(z, "_dgvStagioni_CellMouseEnter", griglia, New DataGridViewCellEventArgs(aColonna, aRiga))
                                                                         Chiama(z, "_dgvStagioni_CellMouseUp", griglia, New DataGridViewCellMouseEventArgs(aColonna, aRiga, 5, 5, clic))
                                                                     End Sub
                                                      z._rdbAltaStagione.Checked = True
                                                      ' from 1 July (column 1, row 6) to 31 August (column 31, row 7)
                                                      trascina(1, 6, 31, 7)
                                                      ' from 1 February to 30 February
                                                      z._rdbMediaStagione.Checked = True
                                                      trascina(1, 1, 30, 1)
                                                      z._btnChiudi.PerformClick()
                                                  End Sub)
        Assert.Empty(messaggi)
        Assert.Single(Chiamate("TRUNCATE.Z1_SELRILIA_STAGIONI"))
        Dim giorni = Scritte("Z1_SELRILIA_STAGIONI")
        Assert.Equal(366, giorni.Count)
        Assert.Equal(Enumerable.Range(0, 366), giorni.Select(Function(g) CInt(g(0))))
        Dim stagione = Function(giorno As Integer) CInt(giorni(giorno)(1))
        Assert.Equal({0, 2, 2, 0}, {181, 182, 243, 244}.Select(stagione))
        Assert.Equal({-2, 0, 1}, {31, 32, 364}.Select(stagione))
        Assert.Equal(62 * 2 - 2 + 1, giorni.Sum(Function(g) CInt(g(1))))
    End Sub

    ''' <summary>
    ''' Z032, the prices (the console's PREZZI button): for the umbrella, the wizard spreads a
    ''' minimum of 10 and a maximum of 26 over sectors and seasons (a maximum of 6, under the
    ''' minimum, is refused and asked again); closing empties the table and writes the 175 prices
    ''' (object type, sector, season, price), the tent's price read at the start among them.
    ''' </summary>
    <Fact>
    Public Sub Prezzi_ProceduraGuidataDaDieciAVentisei()
        ScriviRisposte("Z1_SELRILIA_PREZZI_SELECT", "{""results"":[{""columns"":[""ID_OBJ_TYPE:int"",""IDSETTORE:int"",""IDSTAGIONE:int"",""PREZZO:decimal(10,2)""],""rows"":[[2,0,2,30.00]]}]}",
                       "SELECT.Z1_SELRILIA_PREZZI", Destinazione("ID_OBJ_TYPE:int", "IDSETTORE:int", "IDSTAGIONE:int", "PREZZO:decimal(10,2)"))
        Dim schermo As String = Nothing
        Dim messaggi As List(Of String) = Console(Of Z032_SELRILIA_Prezzi)("_btnPrezzi_Click",
                                                  Sub(f)
                                                      Dim z As Z032_SELRILIA_Prezzi = CType(f, Z032_SELRILIA_Prezzi)
                                                      z._btnWizard.PerformClick()
                                                      ' SETTORE 1 (column 5) in high season (row 4), SETTORE 3 in the middle one
                                                      schermo = z._dgvPrezzi.Item(5, 4).Value & " " & z._dgvPrezzi.Item(3, 2).Value
                                                      z._btnChiudi.PerformClick()
                                                  End Sub, New Queue(Of String)({"10", "6", "26"}))
        Assert.Equal({"Il prezzo massimo non può essere inferiore al prezo minimo."}, messaggi.ToArray())
        Assert.Equal("26,00 € 18,00 €", schermo)
        Assert.Single(Chiamate("TRUNCATE.Z1_SELRILIA_PREZZI"))
        Dim prezzi = Scritte("Z1_SELRILIA_PREZZI")
        Assert.Equal(175, prezzi.Count)
        Dim prezzo = Function(tipo As Integer, settore As Integer, stagione As Integer) CDec(prezzi.Single(Function(p) CInt(p(0)) = tipo AndAlso CInt(p(1)) = settore AndAlso CInt(p(2)) = stagione)(3))
        Assert.Equal({26D, 18D, 10D, 30D, 0D}, {prezzo(1, 0, 2), prezzo(1, 2, 0), prezzo(1, 4, -2), prezzo(2, 0, 2), prezzo(-503, 0, 2)})
    End Sub

    ''' <summary>
    ''' What the seasons' and the prices' save leaves when the table refuses the rows written after
    ''' emptying it (the stand-in answers SqlBulkCopy with an error): the error is shown (SqlBulkCopy's), no row is
    ''' written and the emptying is rolled back, so the table keeps what it held.
    ''' </summary>
    Private Sub SvuotamentoAnnullato(ByVal tabella As String, ByVal messaggi As List(Of String))
        Assert.Contains("Cannot access destination table '" & tabella & "'", messaggi.Single())
        Assert.Empty(Chiamate("BULK." & tabella))
        Dim transazione As String = TransazioneDi(Chiamate("TRUNCATE." & tabella).Single())
        Assert.Contains(Chiamate("rollback"), Function(c) c.Contains(transazione & "}"))
    End Sub

    ''' <summary>Z031, the seasons: closing when the days cannot be written keeps those saved before (see SvuotamentoAnnullato).</summary>
    <Fact>
    Public Sub Stagioni_ScritturaRifiutataTieneLeStagioni()
        ScriviRisposte("SELECT.Z1_SELRILIA_STAGIONI", "{""error"":""Timeout scaduto""}")
        SvuotamentoAnnullato("Z1_SELRILIA_STAGIONI", Console(Of Z031_SELRILIA_Stagioni)("_btnStagioni_Click", Sub(z) z._btnChiudi.PerformClick()))
    End Sub

    ''' <summary>Z032, the prices: closing when the prices cannot be written keeps those saved before (see SvuotamentoAnnullato).</summary>
    <Fact>
    Public Sub Prezzi_ScritturaRifiutataTieneIPrezzi()
        ScriviRisposte("SELECT.Z1_SELRILIA_PREZZI", "{""error"":""Timeout scaduto""}")
        SvuotamentoAnnullato("Z1_SELRILIA_PREZZI", Console(Of Z032_SELRILIA_Prezzi)("_btnPrezzi_Click", Sub(z) z._btnChiudi.PerformClick()))
    End Sub

    ''' <summary>Z030's map editor, the sectors (saved as a sector button is left for another): when they cannot be written, those saved before are kept (see SvuotamentoAnnullato).</summary>
    <Fact>
    Public Sub Settori_ScritturaRifiutataTieneISettori()
        ScriviRisposte("SELECT.Z1_SELRILIA_SETTORI", "{""error"":""Timeout scaduto""}")
        SvuotamentoAnnullato("Z1_SELRILIA_SETTORI", Programma(Of Form)(Sub(principale)
                                                                            principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                                                            Dim console As Z030_SELRILIA_Console = principale._panSELRILIAConsole
                                                                            console._btn_SELRILIA_Editor.PerformClick()
                                                                            console._rdb_BUILDER_Settore_1.Checked = True
                                                                            console._rdb_BUILDER_Settore_2.Checked = True
                                                                        End Sub, Nothing))
    End Sub

    ''' <summary>
    ''' Job 17, the takings file (A214_AdE_Corrispettivi, X04 then H11, the main window's
    ''' OPEN_AdECorrispettivi): the preview reads the days with takings in the period shown (a month
    ''' back to today) and each day's VAT totals; with no folder chosen the file is refused; with one,
    ''' the file of the default merchant is written there with one body per day.
    ''' </summary>
    <Fact>
    Public Sub Corrispettivi_FileDeiGiorniInAnteprima()
        ' the default merchant, with its tax code
        Dim esercente As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(SweepdocTests.Esercente("E01"))
        esercente("results")(0)("rows")(0)(esercente("results")(0)("columns").Select(Function(c) CStr(c)).ToList().IndexOf("DA_CFISCALE")) = "01234567890"
        ScriviRisposte("SP_ESERCENTE_CARICADATI", esercente.ToString(),
                       "SP_ADE_CORR_AUTOINCID_PROG_INVIO", "{""output"":{""@PROGINVIO"":""9""}}",
                       "SP_DOCUMENTI_VENDITA_CORRISPETTIVI_LIST", "{""results"":[{""columns"":[""DATAINIZIO:datetime""],""rows"":[[""2026-05-01 00:00:00""],[""2026-05-02 00:00:00""]]}]}",
                       "SP_DOCUMENTI_VENDITA_CORRISPETTIVI_DATI_RIEPILOGO_FROM_STORICO", "{""results"":[{""columns"":[""ImponibileImporto"",""Imposta"",""Aliquota"",""Natura""],""rows"":[[""100.00"",""22.00"",""22.00"",""""]]}]}")
        Dim cartella As String = Path.Combine(_dati, "ade") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        Dim righe As Integer
        Dim messaggi As List(Of String) = Programma(Of A214_AdE_Corrispettivi)(Sub(principale) principale.OPEN_AdECorrispettivi(),
                                                    Sub(f)
                                                        Dim a214 As A214_AdE_Corrispettivi = CType(f, A214_AdE_Corrispettivi)
                                                        a214._bnAnteprima.PerformClick()
                                                        righe = a214._dgv_righe.Rows.Count
                                                        a214._bnGeneraXML.PerformClick()
                                                        a214.FE_pathDocumento.Text = cartella
                                                        a214._bnGeneraXML.PerformClick()
                                                        a214._bnEsci.PerformClick()
                                                    End Sub)
        ' (the fifth and last says the folder could not be shown: the screen ends by opening it in
        ' the desktop's file manager, which this machine has not)
        Assert.Equal(5, messaggi.Count)
        Assert.StartsWith("Questa funzionalità permette l'esportazione", messaggi(0))
        Assert.StartsWith("Questo file dovrà essere caricato manualmente", messaggi(1))
        Assert.Equal("Selezionare una cartella di salvataggio del file XML.", messaggi(2))
        Assert.StartsWith("Saranno inclusi nel file di esportazione", messaggi(3))
        Assert.Equal(2, righe)
        Dim giorni As String = Chiamate("SP_DOCUMENTI_VENDITA_CORRISPETTIVI_LIST").Single()
        Assert.Equal("""" & Date.Today.AddMonths(-1).ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(giorni, "@STARTDATE"))
        Dim doc As New Xml.XmlDocument
        doc.Load(Path.Combine(cartella, "IT01234567890_DF_00009.xml"))
        Dim corpi As Xml.XmlNodeList = doc.SelectNodes("//*[local-name()='DatiFatturaBodyDTE']")
        Assert.Equal({"2026-05-01", "2026-05-02"}, corpi.Cast(Of Xml.XmlNode)().Select(Function(c) c.SelectSingleNode(".//*[local-name()='Data']").InnerText))
    End Sub

    ''' <summary>
    ''' Opens the tax agency's panel as the main window's H10 button does (OPEN_AdEPannello) and,
    ''' once it has settled, hands it to 'azione' (the user's clicks on it).
    ''' </summary>
    Private Shared Sub Pannello(ByVal principale As A010_Principale, ByVal azione As Action(Of A214_AdE_Pannello))
        principale.OPEN_AdEPannello()
        ' the panel clears the selection once, 100 ms after it opens: the user clicks after that
        Dim aperto As Date = Now.AddMilliseconds(500)
        Do While Now < aperto
            Application.DoEvents()
        Loop
        azione(Application.OpenForms.OfType(Of A214_AdE_Pannello)().Single())
    End Sub

    ''' <summary>Chooses the entry of a combo bound to a dictionary by its key's name.</summary>
    Private Shared Sub Scegli(ByVal combo As ComboBox, ByVal chiave As String)
        combo.SelectedIndex = Enumerable.Range(0, combo.Items.Count).First(Function(i) CObj(combo.Items(i)).Key.ToString() = chiave)
    End Sub

    ''' <summary>
    ''' Job 17, the sending service's settings (A216, the panel's settings button): the hosting
    ''' service with no timing is refused; with a send every 10 minutes the settings are saved
    ''' (SP_ADE_INSERT_IMPOSTAZIONI_GENERALI: service on, hosting, 10 minutes, no fixed hour).
    ''' </summary>
    <Fact>
    Public Sub ImpostazioniAdE_HostingOgniDieciMinuti()
        ScriviRisposte("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                       "SP_ADE_SELECT_IMPOSTAZIONI_GENERALI", "{""output"":{""@ADE_service_tipologia"":0,""@ADE_timingMinuti"":0,""@ADE_timingOraEsatta"":-1,""@ADE_HHritardoInvio"":0," &
                       """@ADE_OutOfRangeHH"":0,""@esito"":1,""@ADE_risposteTramiteId"":false}}",
                       "SP_ADE_INSERT_IMPOSTAZIONI_GENERALI", "{""output"":{""@esito"":1}}")
        Dim messaggi As List(Of String) = Programma(Of A216_Ade_Impostazioni)(Sub(principale) Pannello(principale, Sub(a214) Chiama(a214, "_bnSettaggi_Click", Nothing, EventArgs.Empty)),
                                                    Sub(a216)
                                                        Scegli(a216._cmbTipoServizio, "HO")
                                                        Scegli(a216._cmbTimingInvio, "NO")
                                                        a216._bnSalva.PerformClick()
                                                        Scegli(a216._cmbTimingInvio, "MM")
                                                        a216._txtTiming.Text = "10"
                                                        a216._bnSalva.PerformClick()
                                                        a216._bnEsci.PerformClick()
                                                    End Sub)
        Assert.Equal({"Impostare il timing per il servizio", "Impostazioni Salvate con Successo!"}, messaggi.ToArray())
        Dim salvate As String = Chiamate("SP_ADE_INSERT_IMPOSTAZIONI_GENERALI").Single()
        Assert.Equal("true", Valore(salvate, "@ADE_serviceEnabled"))
        Assert.Equal("2", Valore(salvate, "@ADE_service_tipologia"))
        Assert.Equal("10", Valore(salvate, "@ADE_timingMinuti"))
        Assert.Equal("-1", Valore(salvate, "@ADE_timingOraEsatta"))
    End Sub

    ''' <summary>
    ''' Job 17, the outcome of a send (A215, opened from the panel by a click on a document's
    ''' outcome): without the hosting service the click only says so; with it, A215 reads the
    ''' outcome of the document clicked (SP_ADE_STORICO_SELECT_ESITO_HS by its key) and shows the
    ''' service's operation, its message and the hint.
    ''' </summary>
    <Fact>
    Public Sub EsitoInvii_DalPannelloConIlServizioInHosting()
        ScriviRisposte("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                       "SP_ADE_LOAD_IMPOSTAZIONI_GENERALI", "{""output"":{""@ADE_service_tipologia"":2,""@esito"":1,""@ADE_postazioneAvvisiAbilitata"":false}}",
                       "SP_ADE_STORICO_SELECT", "{""results"":[{""columns"":[""ESITO"",""BLOCCATO:bit"",""NUMERO"",""DATA_DOCUMENTO:datetime"",""TOTALE:decimal(10,2)"",""TIPO_DOCUMENTO""," &
                       """TRASMISSIONE"",""CLIENTE"",""ESERCENTE"",""NOMEFILE"",""DATA_CREAZIONE:datetime"",""INVIATO:bit"",""TIPO_INVIO"",""DATA_INVIO:datetime"",""INVIATO_BCC:bit""," &
                       """ELIMINAZIONE_MANUALE:bit"",""DATA_ELIMINAZIONE:datetime"",""UNIVOCO""],""rows"":[" &
                       "[""SCARTATO"",false,""15/A"",""2026-05-31 00:00:00"",24.40,""TD01"",""FPR12"",""ROSSI SPA"",""BAR CENTRALE SRL"",""IT01234567890_00042.xml"",""2026-05-31 18:30:00"",true,""HO"",""2026-05-31 19:00:00"",false,false,null,""UNI0000000000001""]]}]}",
                       "SP_ADE_STORICO_SELECT_ESITO_HS", "{""output"":{""@hsIdOperazione"":12345,""@hsIdOkFattura"":-1,""@hsMsg"":""00311: codice destinatario non valido"",""@suggerimento"":""Correggere il codice destinatario del cliente""}}")
        Libreria_Impostazioni._VG_ADE_serviceEnabled = True
        Dim esito As String = Nothing
        Dim messaggi As List(Of String) = Programma(Of A215_AdE_Esito_Invii)(
            Sub(principale) Pannello(principale, Sub(a214)
                                                     Dim griglia As DataGridView = a214._dgv_righe
                                                     Dim clic As New DataGridViewCellMouseEventArgs(griglia.Columns("ESITO").Index, 0, 3, 3, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                                     griglia.CurrentCell = griglia("ESITO", 0)
                                                     ' the sending service in its other mode first
                                                     Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Exe
                                                     Chiama(a214, "_dgv_righe_CellMouseUp", griglia, clic)
                                                     Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Hosting
                                                     Chiama(a214, "_dgv_righe_CellMouseUp", griglia, clic)
                                                 End Sub),
            Sub(a215)
                esito = a215._txt_HS_IdOperazione.Text & " " & a215._txt_HS_MsgErr.Text & " / " & a215._lblSuggerimenti.Text
                a215._bnEsci.PerformClick()
            End Sub)
        Assert.Equal({"Funzionalità abilitata solo con Servizio Cloud BELNEZA attivo in modalità Hosting"}, messaggi.ToArray())
        Assert.Equal("12345 00311: codice destinatario non valido / Correggere il codice destinatario del cliente", esito)
        Assert.Equal("""UNI0000000000001""", Valore(Chiamate("SP_ADE_STORICO_SELECT_ESITO_HS").Single(), "@univoco"))
    End Sub

End Class
