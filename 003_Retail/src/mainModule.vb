Module mainModule

    Private Const MSGPREFX As String = "0041"

#Region " Avvio "

    ''' <summary>
    ''' Start of the program. It runs two folders below the install root (Configs\, the dictionary,
    ''' the images and License\), as the relative paths ..\..\Configs and ..\..\License of the forms
    ''' expect: settings (CaricaImpostazioni) and licence check, then the rest of the start in
    ''' AvvioApplicazione. Where the product is not activated the activation screen opens, and the
    ''' program goes on only if the check passes afterwards.
    ''' </summary>
    Public Sub Main()
        Try
            Application.EnableVisualStyles()

            CaricaImpostazioni()

            ' controllo della licenza: senza attivazione si apre la maschera di attivazione
            Dim rapporto As Guardian.Rapporto_Guardia = Guardian.PASSAGGIO_GUARDIA()
            If rapporto = Guardian.Rapporto_Guardia.CONTATORE_NON_VALIDO Then
                Using attivazione As New A002_Attivazione(Nothing, Nothing, 0, 0)
                    attivazione.ShowDialog()
                End Using
                rapporto = Guardian.PASSAGGIO_GUARDIA()
            End If

            ' ogni esito come in A010_Principale.CONTROLLO_ATTIVAZIONE: solo questi due proseguono
            Select Case rapporto
                Case Guardian.Rapporto_Guardia.RAPPORTO_OK, Guardian.Rapporto_Guardia.SERVIZI_SCADUTI
                    AvvioApplicazione(rapporto = Guardian.Rapporto_Guardia.SERVIZI_SCADUTI)

                Case Guardian.Rapporto_Guardia.DEMO_TERMINATA
                    Msg.Info(_DG("00400556") & vbCr & _DG("00400557"), True, 0)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.DEMO_TERMINATA", "", False)

                Case Guardian.Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO
                    Msg.Info(_DG("00400560") & vbCr & _DG("00400561"), True, 0)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO", "", False)

                Case Else
                    Msg.Info(_DG("00400571") & vbCr & _DG("00400572"), True, 0)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia." & rapporto.ToString(), "", False)
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The install root (two folders above the working directory), the settings with the dictionary,
    ''' AppParameters and the connection string. Any failure goes to the caller.
    ''' </summary>
    Public Sub CaricaImpostazioni()
        ' radice di installazione: due cartelle sopra quella di lavoro, terminata dal separatore
        _VG_startupPath = Application.StartupPath
        _VG_mainRoot = IO.Path.GetFullPath(IO.Path.Combine(IO.Directory.GetCurrentDirectory(), "..", "..")) & IO.Path.DirectorySeparatorChar

        ' impostazioni, dizionario e parametri dell'applicazione
        InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
        AppParameters.Initialize()

        ' stringa di connessione al server SQL
        Dim cns As New SqlClient.SqlConnectionStringBuilder()
        cns.DataSource = AppParameters.Server
        cns.InitialCatalog = AppParameters.Database
        cns.UserID = AppParameters.Utente
        cns.Password = AppParameters.Password
        GestioneDB.CNS = cns.ConnectionString
    End Sub

    ''' <summary>
    ''' The start behind the licence check: splash, the merchants and the electronic-document
    ''' settings, login, then the main window until it closes. A login not confirmed ends the
    ''' program. Settings, AppParameters and GestioneDB.CNS must be loaded first, as Main does.
    ''' </summary>
    Public Sub AvvioApplicazione(ByVal serviziScaduti As Boolean)
        visualizzaSplashForm(serviziScaduti)

        ' esercenti e impostazioni dei documenti elettronici
        Using esercenti As New listOfEsercenti()
            _VG_Esercenti_LISTA = esercenti._lista_
            esercenti.loadSettaggi()
            esercenti.LoadDizionarioREGEX()
            esercenti.LoadSpecialXmlChar()
        End Using

        ' distributori automatici configurati (le stampe statistiche e il pannello vending li leggono)
        Using distributori As New listsOFVendingMachine()
            distributori.CaricalistaSettaggi()
            _VG_VENDING_MACHINES_LISTA = distributori
        End Using

        ' login: se non confermato il programma termina
        Using fLogin As New A005_LogForm(True)
            fLogin.ShowDialog()
            If fLogin.DialogResult <> DialogResult.OK Then Exit Sub
        End Using

        Application.Run(New A010_Principale())
    End Sub

#End Region

#Region " Splash Form "

    ''' <summary>
    ''' Builds the edition label and the active-module list, then shows the splash modally. Any
    ''' exception goes to the caller.
    ''' </summary>
    Private Sub visualizzaSplashForm(ByVal serviziScaduti As Boolean)
        Dim mySplashForm As A003_SplashScreen

        Try
            ' istanzio la form dello splash
            Dim strVersioneMostrata As String = ""
            ' An edition outside these five cases leaves the label empty.
            Select Case Guardian._Versione
                Case Guardian.Versioni.Standard
                    strVersioneMostrata = "Standard"

                Case Guardian.Versioni.Professional
                    strVersioneMostrata = "Professional"

                Case Guardian.Versioni.Enterprise
                    strVersioneMostrata = "Enterprise"

                Case Guardian.Versioni.Demo
                    strVersioneMostrata = "Demo"

                Case Guardian.Versioni.Not_For_Resale
                    strVersioneMostrata = "Not For Resale"

            End Select

            ' Each active module adds its name plus CRLF, so a non-empty list ends with a line
            ' break. With no modules active the list is empty.
            Dim strModuliAttivi As String = ""
            If Guardian._Mod_TABACCHI Then strModuliAttivi += "Tabacchi" & vbCrLf
            If Guardian._Mod_BAR Then strModuliAttivi += "Bar" & vbCrLf
            If Guardian._Mod_EDICOLA Then strModuliAttivi += "Edicola" & vbCrLf
            If Guardian._Mod_RISTORANTE Then strModuliAttivi += "Ristorante" & vbCrLf
            If Guardian._Mod_BEAUTY Then strModuliAttivi += "Beauty" & vbCrLf
            If Guardian._Mod_PLAYA Then strModuliAttivi += "Playa" & vbCrLf
            If Guardian._Mod_MULTIAZIENDA Then strModuliAttivi += "Multiazienda" & vbCrLf
            If Guardian._Mod_SHOP Then strModuliAttivi += "EasyShop" & vbCrLf
            If Guardian._Mod_CashHandling Then strModuliAttivi += "CashHandling" & vbCrLf
            If Guardian._Mod_CloudServices Then strModuliAttivi += "CloudServices" & vbCrLf
            If Guardian._Mod_InterfVending Then strModuliAttivi += "InterfVending" & vbCrLf

            ' determino se la versione attiva è Not For Resale
            If Guardian._Versione = Guardian.Versioni.Not_For_Resale Then
                Msg.Info("ATTENZIONE questa è una Versione" & vbCrLf & " NOT FOR RESALE a scopo dimostrativo riservata ai Rivenditori", True, 0)
            End If

            ' serviziScaduti is handed to the splash unchanged. This method does not act on it.
            mySplashForm = New A003_SplashScreen(AppParameters.Proprietario, strVersioneMostrata, strModuliAttivi, serviziScaduti)

            ' apro la splash form
            mySplashForm.ShowDialog()

            ' dispose
            mySplashForm.Dispose()
            mySplashForm = Nothing

        Catch exVisSplashForm As Exception
            Throw exVisSplashForm

        End Try
    End Sub

#End Region


End Module
