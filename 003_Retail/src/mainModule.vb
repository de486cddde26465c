Module mainModule

    Private Const MSGPREFX As String = "0041"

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
