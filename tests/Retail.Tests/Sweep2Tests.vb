Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The sweep's jobs 12, 21 (fingerprints) and 23 on a copy of the install root (its
''' Configs/Impostazioni.xml read by mainModule.CaricaImpostazioni), behind the licence check, with
''' stubs/SqlServerStandIn answering from a data folder of the test's own (a copy of its data folder).
''' </summary>
Public Class Sweep2Tests
    Inherits Banco

    Public Sub New()
        Installa()
    End Sub

    Public Overrides Sub Dispose()
        Environment.SetEnvironmentVariable("NEUROTEC_SCANNER_DIR", Nothing)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the program (Programma) with the settings given (XPath, value); the main window is
    ''' handed to pilota at every step until it returns True, and each message box is answered by
    ''' risposta (OK when it gives Nothing).
    ''' </summary>
    Private Overloads Function Esegui(ByVal pilota As Func(Of A010_Principale, Boolean), Optional ByVal risposta As Func(Of String, DialogResult?) = Nothing,
                                      Optional ByVal impostazioni As String() = Nothing) As List(Of String)
        Return Programma(Function(principale, n) Not pilota(principale), impostazioni:=impostazioni, risposta:=risposta)
    End Function

    ''' <summary>
    ''' Puts a finger on the stand-in scanner: a 256x320 image of gray level
    ''' 128 + 100 sin(2 pi phase(x, y) / 9), written under a .tmp name and moved to a .png in its folder.
    ''' </summary>
    Private Shared Sub Dito(ByVal cartella As String, ByVal nome As String, ByVal fase As Func(Of Double, Double, Double))
        Dim file As String = Path.Combine(cartella, nome & ".tmp")
        Using bitmap As New Bitmap(256, 320, PixelFormat.Format24bppRgb)
            For y As Integer = 0 To bitmap.Height - 1
                For x As Integer = 0 To bitmap.Width - 1
                    Dim v As Integer = CInt(128 + 100 * Math.Sin(2 * Math.PI * fase(x, y) / 9))
                    bitmap.SetPixel(x, y, Color.FromArgb(v, v, v))
                Next
            Next
            bitmap.Save(file, ImageFormat.Png)
        End Using
        IO.File.Move(file, Path.ChangeExtension(file, ".png"))
    End Sub

    ''' <summary>
    ''' Job 21, fingerprints (A083, G04, with DISPOSITIVO_NEUROTEC that the main window starts when
    ''' neurotecAttivo is on): an unknown finger asks to register it, and once confirmed its template
    ''' is stored in the SQLite file and its ID shown on A083, which saves it for the operator; the
    ''' same finger put again (a little moved) is recognised by that ID; another finger is not, and
    ''' declining the question stores nothing. A name left empty is refused first.
    ''' </summary>
    <Fact>
    Public Sub Impronte_RegistrataPoiRiconosciutaUnAltroDitoNo()
        Dim scanner As String = Path.Combine(_radice, "scanner")
        Dim archivio As String = Path.Combine(_radice, "impronte")
        Directory.CreateDirectory(scanner)
        Directory.CreateDirectory(archivio)
        Environment.SetEnvironmentVariable("NEUROTEC_SCANNER_DIR", scanner)
        AvviaServer("SP_IMPRONTEBIOMETRICHE_ISIDPRESENT", "{""output"":{""@result"":false}}")
        ' (the settings read load the program's texts, which the question below is)
        Imposta("//neurotecAttivo", "True", "//neurotecDBPath", archivio, "//neurotecDBFile", "impronte.db")
        Dim vortice As Func(Of Double, Double, Func(Of Double, Double, Double)) = Function(cx, cy) Function(x, y) Math.Sqrt((x - cx) * (x - cx) + (y - cy) * (y - cy))
        Dim domanda As String = Localizzazione._DG("00400504")
        Dim fase As Integer = 0, risposte As Integer = 0
        Dim a083 As A083_ImpronteBiometriche = Nothing
        Dim registrata As String = Nothing, riconosciuta As String = Nothing, sconosciuta As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Function(principale)
                ' a step that may open a message box runs after this tick, so that the next ticks answer it
                Select Case fase
                    Case 0
                        fase = 1
                        principale.BeginInvoke(New Action(AddressOf principale.OPEN_ImpronteBiometriche))
                    Case 1
                        a083 = Application.OpenForms.OfType(Of A083_ImpronteBiometriche)().FirstOrDefault()
                        If a083 Is Nothing Then Return False
                        fase = 2
                        Dito(scanner, "a", vortice(128, 160))
                    Case 2
                        If a083._txtIDImpronta.Text = "" Then Return False
                        fase = 3
                        registrata = a083._txtIDImpronta.Text
                        a083.BeginInvoke(New Action(Sub()
                                                        a083._bnInserisce.PerformClick()
                                                        a083._txtDenominazione.Text = "MARIO ROSSI"
                                                        a083._bnInserisce.PerformClick()
                                                    End Sub))
                    Case 3
                        If a083._txtIDImpronta.Text <> "" Then Return False
                        fase = 4
                        Dito(scanner, "b", vortice(131, 163))
                    Case 4
                        If a083._txtIDImpronta.Text = "" Then Return False
                        fase = 5
                        riconosciuta = a083._txtIDImpronta.Text
                        a083._txtIDImpronta.Text = ""
                        ' an arch: ridges bowed in the middle
                        Dito(scanner, "c", Function(x, y) y + 40 * Math.Exp(-Math.Pow((x - 128) / 70.0, 2)))
                    Case 5
                        If risposte < 2 Then Return False
                        sconosciuta = a083._txtIDImpronta.Text
                        Return True
                End Select
                Return False
            End Function,
            Function(testo)
                If testo <> domanda Then Return Nothing
                risposte += 1
                Return If(risposte = 1, DialogResult.OK, DialogResult.Cancel)
            End Function)

        Assert.Equal({domanda, Localizzazione._DG("00360507"), domanda}, messaggi.ToArray())
        Assert.Equal("1", registrata)
        Assert.Equal("1", riconosciuta)
        Assert.Equal("", sconosciuta)
        Dim inserimento As String = Chiamate("SP_IMPRONTEBIOMETRICHE_INSERT").Single()
        Assert.Contains("""name"":""@IDimpronta"",""type"":""int"",""out"":false,""value"":1}", inserimento)
        Assert.Contains("""value"":""MARIO ROSSI""", inserimento)
        ' the template file holds the one finger registered
        Using conn As New System.Data.SQLite.SQLiteConnection("Data Source=" & Path.Combine(archivio, "impronte.db"))
            conn.Open()
            Using cmd As New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM IMPRONTE_BIOMETRICHE", conn)
                Assert.Equal(1L, Convert.ToInt64(cmd.ExecuteScalar()))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Job 12, customers (A041, C01): a valid partita IVA turns its box green and makes the customer
    ''' a company, so a save without Denominazione is refused; a wrong one leaves the box white and
    ''' the customer a private person, whose Denominazione is made of Nome and Cognome and saved
    ''' through SP_INSERT_CLIENTI under the next progressive number.
    ''' </summary>
    <Fact>
    Public Sub Clienti_PartitaIvaValidaChiedeLaDenominazioneErrataSalvaUnPrivato()
        AvviaServer("SELECT.Z0_ARCHIVIO_NAZIONI", "{""results"":[{""columns"":[""CODICE"",""DESCRIZIONE""],""rows"":[[""IT"",""ITALIA""],[""FR"",""FRANCIA""]]}]}",
              "SP_SELECT_ARTICOLI_SINGOLI", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""1A0000000007"",""SPESE INCASSO""]]}]}",
              "SP_SELECT_PROGID_CLIENTI", "{""output"":{""@progid"":12}}",
              "SP_INSERT_COMUNE_ON_FLY", "{""output"":{""@codice"":""F205""}}",
              "SP_INSERT_CLIENTI", "{""rowsAffected"":1,""output"":{""@code"":""CL0000012""}}",
              "SP_CLIENTI_GESTIONE_COSTI_FATTURAZIONE", "{""output"":{""@esito"":true}}")
        Imposta()
        Dim colori As New List(Of Color)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim a041 As New A041_Clienti(Nothing, Nothing, 0, 0)
                a041.Show()
                ' a refused save empties the whole screen (CheckIsEmpty clears from the missing field): the customer is typed again
                For Each piva As String In {"01234567897", "01234567890"}
                    a041._txtCognome.Text = "ROSSI"
                    a041._txtNome.Text = "MARIO"
                    a041._txtVia.Text = "VIA ROMA 1"
                    a041._txt_comune.Text = "MILANO"
                    a041._txt_cap.Text = "20121"
                    a041._txt_prov.Text = "MI"
                    a041._NEWADD_txtCodDestinatario.Text = "0000000"
                    a041._chkSoggettoNonObbligato.Checked = True
                    a041._txtIva.Text = piva
                    colori.Add(a041._txtIva.BackColor)
                    a041._bnInserisce.PerformClick()
                Next
                colori.Add(If(a041.IsDisposed, Color.Empty, a041._txtIva.BackColor))
            End Sub)
        Assert.Equal({"Valorizzare la Denominazione del Cliente. (Persona Giuridica)"}, messaggi.ToArray())
        Assert.Equal({Color.FromArgb(255, 192, 255, 192), Color.White, Color.Empty}, colori.ToArray())
        Dim inserimento As String = Chiamate("SP_INSERT_CLIENTI").Single()
        Assert.Equal("""MARIO ROSSI""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""01234567890""", Valore(inserimento, "@piva"))
        Assert.Equal("true", Valore(inserimento, "@ADE_PersonaFisica"))
        Assert.Equal("""12""", Valore(inserimento, "@progid"))
        Assert.Contains("""commit""", File.ReadAllText(Path.Combine(_dati, "journal.jsonl")))
    End Sub

    ''' <summary>
    ''' Job 23, the hotel console (Z130 EXCELSIOR, a panel of the main window): with EXCELSIOR on and
    ''' the PLAYA module licensed, the main window's X02 button hides the sales panel and shows the
    ''' console, which loads today's map (today 00:00 to tomorrow 00:00) from
    ''' Z5_EXCELSIOR_MAP_SELECT_BY_DAL_AL as of today: the free room of slot 12 is shown green with
    ''' its name.
    ''' </summary>
    <Fact>
    Public Sub Excelsior_IlPulsanteX02MostraLaMappaDiOggi()
        ScriviRisposte("Z5_EXCELSIOR_MAP_SELECT_BY_DAL_AL", "{""results"":[{""columns"":[""ID_OBJ"",""ID_OBJ_TYPE:smallint"",""OBJ_STATE:smallint"",""TESTO_1"",""TESTO_2"",""TESTO_3"",""TESTO_4"",""IDIMPEGNO""]," &
              """rows"":[[""OBJ012"",1,0,""PIANO 1"",""CAMERA 12"","""","""",""""]]}]}")
        Guardian._Mod_PLAYA = True
        Dim camera As String = Nothing, colore As Color = Color.Empty
        Try
            Esegui(Function(principale)
                       If Not principale._panEXCELSIORConsole.Visible Then
                           If camera Is Nothing Then
                               camera = ""
                               principale.BeginInvoke(New Action(Sub() principale._pbp_X02_ClickPlus(principale._pbp_X02, EventArgs.Empty, False)))
                           End If
                           Return False
                       End If
                       Dim pulsante As Control = principale._panEXCELSIORConsole.Controls("BTN012")
                       camera = If(pulsante.Visible, pulsante.Text, "")
                       colore = pulsante.BackColor
                       Return True
                   End Function, impostazioni:={"//EXCELSIOR_State", "True"})
        Finally
            Guardian._Mod_PLAYA = False
        End Try
        Assert.Equal("CAMERA 12", camera)
        Assert.Equal(Color.Lime, colore)
        Dim mappa As String = Chiamate("Z5_EXCELSIOR_MAP_SELECT_BY_DAL_AL").Last()
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(mappa, "@DAL"))
        Assert.Equal("""" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(mappa, "@AL"))
        Assert.Equal("""" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00.000""", Valore(mappa, "@TODAY"))
    End Sub

End Class
