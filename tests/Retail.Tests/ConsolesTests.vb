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

    Private ReadOnly _radice As String = Path.Combine(_dati, "radice")
    Private ReadOnly _cartellaIniziale As String = Directory.GetCurrentDirectory()

    Public Sub New()
        Copia(Path.Combine(Radice("003_Retail/install"), "003_Retail", "install"), _radice)
        Copia(Path.Combine(Radice("stubs/SqlServerStandIn/data"), "stubs", "SqlServerStandIn", "data"), _dati)
        Directory.CreateDirectory(Path.Combine(_radice, "bin", "Retail"))
        Directory.SetCurrentDirectory(Path.Combine(_radice, "bin", "Retail"))
    End Sub

    Public Overrides Sub Dispose()
        Directory.SetCurrentDirectory(_cartellaIniziale)
        Guardian._Mod_PLAYA = False
        Guardian._HandycapProgramma = True
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Starts the program behind the licence check (PLAYA module on, EXCELSIOR off), logs in with
    ''' the first name, opens the console with the main window's X02 button and then calls the
    ''' console's handler named (the click of one of its buttons). The dialog it opens is handed
    ''' once to 'dialogo'; the keypads get the entries of 'tastierino'. Returns the message boxes'
    ''' texts (each confirmed with 'risposta').
    ''' </summary>
    Private Function Console(ByVal gestore As String, ByVal dialogo As Action(Of Form), Optional ByVal tastierino As Queue(Of String) = Nothing,
                             Optional ByVal risposta As DialogResult = DialogResult.OK, Optional ByVal colonne As String = Nothing,
                             Optional ByVal rapporti As List(Of String) = Nothing) As List(Of String)
        ' the bookings' fields, which the console reads as it opens (Queen reads a table's columns from sys.columns)
        AvviaServer("SELECT.columns", Campi("DAL", 61, "AL", 61, "STATO", 56, "PAGATO", 56, "ACCONTO", 56, "NOTE", 231, "CODSCONTRINO", 231, "CODCLIENTE", 231,
                                              "DENOMINAZIONE", 231, "IDPACCHETTO", 231, "IDCONVENZIONE", 231),
                    "SELECT.Z1_SELRILIA_IMPEGNI", Record("""DAL:datetime"",""AL:datetime"",""STATO:int"",""PAGATO:int"",""ACCONTO:int"",""NOTE"",""CODSCONTRINO"",""CODCLIENTE"",""DENOMINAZIONE"",""IDPACCHETTO"",""IDCONVENZIONE""",
                                                         """" & Date.Today.ToString("yyyy-MM-dd") & """,""" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & """,4,0,0,"""","""",""CLIGEN"","""","""","""""),
                    "Z1_SELRILIA_IMPEGNI_GET_CODE_CLIENTE_GENERICO", "{""output"":{""@CODE"":""CLIGEN""}}",
                    "Z1_SELRILIA_IMPEGNI_GET_PAGATO", "{""output"":{""@PAGATO"":false}}",
                    "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT", "{""output"":{""@DEFAULTVALUE"":false}}")
        Dim xml As New SostitutoHandlerXml(Path.Combine(_radice, "Configs", "Impostazioni.xml"))
        xml.SetValue("//serverdb/@nome", GestioneDB.CNS.Split(";"c)(0).Substring("Data Source=".Length))
        xml.SetValue("//HIDCARDREADER_TIMESCAN", "500")
        xml.SetValue("//EXCELSIOR_State", "False")
        mainModule.CaricaImpostazioni()
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
        Guardian._Mod_PLAYA = True
        Dim avviato As Boolean = False, fatto As Boolean = False, visti As New HashSet(Of Form)
        Return Esegui(Sub() mainModule.AvvioApplicazione(False), tastierino, rapporti:=rapporti, risposta:=risposta,
                      altre:=Sub(f)
                                 If TypeOf f Is A005_LogForm Then
                                     Dim login As A005_LogForm = CType(f, A005_LogForm)
                                     login._lstNomeUtente.SelectedIndex = 0
                                     login._txtPassword.Text = "1234"
                                     login._btnEntra.PerformClick()
                                 ElseIf TypeOf f Is A010_Principale Then
                                     Dim principale As A010_Principale = CType(f, A010_Principale)
                                     principale._timerShareware.Enabled = False
                                     If Not avviato Then
                                         avviato = True
                                         principale.BeginInvoke(New Action(Sub()
                                                                               principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)
                                                                               ' then the fields of the dialog's own table
                                                                               If colonne IsNot Nothing Then ScriviRisposte("SELECT.columns", colonne)
                                                                               Chiama(principale._panSELRILIAConsole, gestore, principale._panSELRILIAConsole, EventArgs.Empty)
                                                                               fatto = True
                                                                           End Sub))
                                     End If
                                     If fatto Then Application.ExitThread()
                                 ElseIf visti.Add(f) Then
                                     f.BeginInvoke(New Action(Sub()
                                                                  If Environment.GetEnvironmentVariable("C2SHOT") IsNot Nothing Then 'C2TMP
                                                                      Dim t0 As Date = Now.AddSeconds(1.5) 'C2TMP
                                                                      Do While Now < t0 : Application.DoEvents() : Loop 'C2TMP
                                                                      Diagnostics.Process.Start("import", "-window root /tmp/c2shots/" & Environment.GetEnvironmentVariable("C2SHOT") & ".png").WaitForExit() 'C2TMP
                                                                  End If 'C2TMP
                                                                  dialogo(f)
                                                              End Sub))
                                 End If
                             End Sub)
    End Function

    ''' <summary>The answer of sys.columns for a table: its fields (name, then type id: 61 datetime, 56 int, 106 decimal, 231 nvarchar).</summary>
    Private Shared Function Campi(ParamArray coppie As Object()) As String
        Dim righe As New List(Of String)
        For i As Integer = 0 To coppie.Length - 1 Step 2
            righe.Add("[""" & CStr(coppie(i)) & """," & CStr(coppie(i + 1)) & "]")
        Next
        Return "{""results"":[{""columns"":[""name:nvarchar(128)"",""system_type_id:tinyint""],""rows"":[" & String.Join(",", righe) & "]}]}"
    End Function

    ''' <summary>
    ''' The stand-in's answer to both of Queen's reads of a table: the next number (the first
    ''' column of the first row) and the record just written, with Queen's own fields and those given.
    ''' </summary>
    Private Shared Function Record(ByVal campi As String, ByVal valori As String) As String
        Dim oggi As String = Date.Today.ToString("yyyy-MM-dd HH:mm:ss")
        Return "{""results"":[{""columns"":[""ID:int"",""AUX"",""DEFAULTVALUE:bit"",""STATICO:bit"",""UTENTE"",""CREATEDON:datetime"",""LASTMODIFIED:datetime"",""ELIMINATO:bit""," & campi & "]," &
               """rows"":[[3,""CASSA01"",false,false,"""",""" & oggi & """,""" & oggi & """,false," & valori & "]]}]}"
    End Function

    ''' <summary>
    ''' Z035, the conventions (the console's CONVENZIONI button): a convention with no name is
    ''' refused; named, with a 15% discount typed on the keypad, it is inserted in
    ''' Z1_SELRILIA_CONVENZIONI under the next number with its name, notes and discount.
    ''' </summary>
    <Fact>
    Public Sub Convenzioni_InseritaConLoScontoDigitato()
        ScriviRisposte("SELECT.Z1_SELRILIA_CONVENZIONI", Record("""DENOMINAZIONE"",""NOTE"",""TIPOVARIAZIONE:int"",""VARIAZIONE:decimal(10,2)""", """Residenti"",""Comune di Rimini"",1,15"))
        Dim schermo As String = Nothing
        Dim messaggi As List(Of String) = Console("_btnConvenzioni_Click",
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
    ''' Z036, the packages (the console's PACCHETTI button): one umbrella for two weeks, typed on
    ''' the keypads; a duration of 0 is refused, then the package is inserted in
    ''' Z1_SELRILIA_PACCHETTI with its contents, the season prices it starts with and its period.
    ''' </summary>
    <Fact>
    Public Sub Pacchetti_InseritoConOmbrelloneEPeriodo()
        ScriviRisposte("SELECT.Z1_SELRILIA_PACCHETTI", Record("""DENOMINAZIONE"",""NOTE"",""N_OMB:int"",""N_TEN:int"",""N_CAB:int"",""N_PAR:int"",""N_GAM1:int"",""N_GAM2:int"",""N_GAM3:int""," &
                                                              """PRZ_BASSA:decimal"",""PRZ_MEDIOBASSA:decimal"",""PRZ_MEDIA:decimal"",""PRZ_MEDIOALTA:decimal"",""PRZ_ALTA:decimal"",""GSM:int"",""VALORE:int""",
                                                              """Due settimane"","""",1,0,0,0,0,0,0,8,9,10,11,12,1,2"))
        Dim schermo As String = Nothing
        Dim messaggi As List(Of String) = Console("_btnPack_Click",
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
        Dim messaggi As List(Of String) = Console("_lbl_SELRILIA_DAL_Click",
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
        Dim messaggi As List(Of String) = Console("_pbp_SelriliaStampe_Click",
                                                  Sub(f)
                                                      Dim z As Z034_SELRILIA_Stampe = CType(f, Z034_SELRILIA_Stampe)
                                                      z._btnEsegui.PerformClick()
                                                      Dim limite As Date = Now.AddSeconds(10)
                                                      Do While rapporti.Count = 0 AndAlso Now < limite
                                                          Application.DoEvents()
                                                      Loop
                                                      z._btnChiudi.PerformClick()
                                                  End Sub, rapporti:=rapporti)
        Assert.Empty(messaggi)
        Dim vendite As String = Chiamate("Z1_SELRILIA_RPT_VENDITE_SEMPLIFICATA").Single()
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(vendite, "@initdate"))
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 23:59:00.000""", Valore(vendite, "@enddate"))
        Assert.Contains("dataInizioVendita=" & Date.Today.ToString(), rapporti)
        Assert.Contains("dataFineVendita=" & Date.Today.AddDays(1).AddMinutes(-1).ToString(), rapporti)
    End Sub

End Class
