' Builds and drives the main form's dynamic panel of fourteen picture-box buttons, _pbp_S01 to
' _pbp_S14. SET___PBP gives a button its action code, its images and its visibility, and RESET_PBP
' blanks it. A table indexed by panel state and button position decides which buttons are enabled.
' StatoPulsantiPannelloDinamico copies that table onto the buttons for the state held in
' _statoPannelloDinamico. A single click handler reads the code of the clicked button and either
' opens a form or switches the panel to another state. What a click does therefore depends on the
' CODE last assigned, not on which control was clicked.
Imports Retail.Libreria_Impostazioni
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ExcelEngine
Imports System.Web
Imports System.Web.Services
Imports Retail.SEObjects
Imports Newtonsoft.Json
Partial Public Class A010_Principale
    Inherits Form


#Region "GESTIONE PANNELLO DINAMICO"
    ''' <summary>
    ''' Loads the four images from the form's own image folder and stores the action code that
    ''' GestioneClickPannelloDinamico later dispatches on. Any exception is passed to TraceErr and
    ''' Err rather than thrown. If one image fails to load, the properties after it, including
    ''' Visible, keep their previous values.
    ''' </summary>
    Private Sub SET___PBP(ByRef PBP As PictureBoxPlus,
                          codice As String,
                          BackgroundIMG As String,
                          MouseHoverIMG As String,
                          MouseClickIMG As String,
                          DisableIMG As String,
                          visibile As Boolean)
        Try
            'set delle proprietà grafiche e funzionali del pulsante 
            With PBP
                .CODE = codice
                ' The root is joined to "A010_Principale\" without an added separator, so
                ' _VG_imageRoot has to end with one. For example, with BackgroundIMG "x.png" the
                ' path becomes the root followed by "A010_Principale\x.png".
                .BackgroundImage = GetImg(_VG_imageRoot & "A010_Principale\" & BackgroundIMG)
                .MouseHoverImage = GetImg(_VG_imageRoot & "A010_Principale\" & MouseHoverIMG)
                .MouseClickImage = GetImg(_VG_imageRoot & "A010_Principale\" & MouseClickIMG)
                .DisableImage = GetImg(_VG_imageRoot & "A010_Principale\" & DisableIMG)
                .Visible = visibile

            End With
        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub
    ''' <summary>
    ''' Clears every image and hides the button. When no code is given, CODE becomes an empty
    ''' string, which matches no case in the click handler, so a reset button does nothing even if
    ''' it is shown again.
    ''' </summary>
    Private Sub RESET_PBP(ByRef PBP As PictureBoxPlus,
                          Optional codice As String = "")
        Try
            'set delle proprietà grafiche e funzionali del pulsante 
            With PBP
                .CODE = codice
                .BackgroundImage = Nothing
                .MouseHoverImage = Nothing
                .MouseClickImage = Nothing
                .DisableImage = Nothing
                .Visible = False
            End With
        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Default indexed property, so Me(pannello, pulsante) also reaches it. _statoPulsanti stores
    ''' the negation of the enabled flag: a stored True means the button is disabled.
    ''' </summary>
    Default Public Property STATI_PULSANTI_PANDIN(ByVal pannello As StatiPanDin, ByVal pulsante As PulsantiPanDin) As Boolean


        Get
            Try

                ' Inverts the stored value on the way out. A table entry that is False therefore
                ' reads as enabled.
                Return Not (_statoPulsanti(pannello, pulsante))

            Catch ex As Exception
                Throw ex
            End Try
        End Get

        Set(ByVal value As Boolean)


            Try

                ' The value is stored inverted, with both enums converted to integers, and then
                ' the whole panel is refreshed. Each single assignment re-evaluates all fourteen
                ' buttons, so setting several flags in a row repeats that refresh every time.
                _statoPulsanti(CInt(pannello), CInt(pulsante)) = Not (value)
                Call StatoPulsantiPannelloDinamico()

            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    'INCAPSULAMENTO DELLO STATO DEI PULSANTI

    Public Sub StatoPulsantiPannelloDinamico(Optional allON As Boolean = False)
        ' Sets Enabled on each of the fourteen buttons. With allON every button is enabled and the
        ' table is ignored. Otherwise each button takes its flag for the panel state currently in
        ' _statoPannelloDinamico.
        Try
            With Me
                If allON Then
                    ._pbp_S01.Enabled = True
                    ._pbp_S02.Enabled = True
                    ._pbp_S03.Enabled = True
                    ._pbp_S04.Enabled = True
                    ._pbp_S05.Enabled = True
                    ._pbp_S06.Enabled = True
                    ._pbp_S07.Enabled = True
                    ._pbp_S08.Enabled = True
                    ._pbp_S09.Enabled = True
                    ._pbp_S10.Enabled = True
                    ._pbp_S11.Enabled = True
                    ._pbp_S12.Enabled = True
                    ._pbp_S13.Enabled = True
                    ._pbp_S14.Enabled = True
                Else
                    ' The flags are read for the current panel state, so _statoPannelloDinamico
                    ' has to hold the new state before this branch runs. Otherwise the buttons get
                    ' the enabled flags of the previous panel.
                    ._pbp_S01.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_01)
                    ._pbp_S02.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_02)
                    ._pbp_S03.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_03)
                    ._pbp_S04.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_04)
                    ._pbp_S05.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_05)
                    ._pbp_S06.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_06)
                    ._pbp_S07.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_07)
                    ._pbp_S08.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_08)
                    ._pbp_S09.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_09)
                    ._pbp_S10.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_10)
                    ._pbp_S11.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_11)
                    ._pbp_S12.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_12)
                    ._pbp_S13.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_13)
                    ._pbp_S14.Enabled = .STATI_PULSANTI_PANDIN(._statoPannelloDinamico, PulsantiPanDin.Pulsante_14)
                End If
            End With

        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    'gestione click pulsanti del pannello dinamico
    'SOTTO NON CI DEVONO ESSERE PASSAGGI DI PARAMETRI MA SOLO STATI ALLA VARIABILE BOOLEANA 

    Private Sub GestioneClickPannelloDinamico(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_S01.Click, _pbp_S14.Click, _pbp_S13.Click, _pbp_S12.Click, _pbp_S11.Click, _pbp_S10.Click, _pbp_S09.Click, _pbp_S08.Click, _pbp_S07.Click, _pbp_S06.Click, _pbp_S05.Click, _pbp_S04.Click, _pbp_S03.Click, _pbp_S02.Click
        ' The first letter of the code selects the panel group and the two digits select the
        ' position in it. Position 14 is the return button: A14, F14, G14, H14 and I14 go back to
        ' DISATTIVO, while B14, C14, D14 and E14 go back to ANAGRAFICHE.
        Try
            ' NEW 1.20
            Select Case DirectCast(sender, PictureBoxPlus).CODE
                Case "A01"
                    OPEN_SituazioneArticoli()
                Case "A02"
                    ' A02, A03, A07 and A10 do not open a form. They switch the panel to another
                    ' state, whose buttons then carry codes from another letter group.
                    ImpostaPannelloDinamico(StatiPanDin.ARTICOLI)
                Case "A03"
                    ImpostaPannelloDinamico(StatiPanDin.PERSONE)
                Case "A04"
                    OPEN_SettoriGruppiCategorie()
                Case "A05"
                    OPEN_Listini()
                Case "A06"
                    OPEN_Operatori()
                Case "A07"
                    ImpostaPannelloDinamico(StatiPanDin.EDICOLA)
                Case "A08"
                    OPEN_TipologieOperatori()
                Case "A09"
                    OPEN_AnagraficheVarianti()
                Case "A10"
                    ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHESECONDARIE)
                Case "A11"
                    OPEN_Promozioni()
                Case "A14"
                    ' A14 leaves the A group by setting the panel to DISATTIVO.
                    ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

                    ' NEW 1.21
                Case "B01"
                    'PER IL MOMENTO NE ARTICOLI E NE ANAGRAFICHE
                    OPEN_ArticoliAnagrafica(False)
                Case "B02"
                    OPEN_Multifornitori()
                Case "B03"
                    OPEN_ArticoliComposti()
                Case "B04"
                    OPEN_GestioneBarcodes()
                Case "B05"
                    OPEN_Marche()
                Case "B14"
                    ' B14 returns to the ANAGRAFICHE panel rather than to DISATTIVO.
                    ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)

                    ' NEW 1.22
                Case "C01"
                    OPEN_Fornitori()
                Case "C02"
                    OPEN_Clienti()
                Case "C03"
                    OPEN_TipologieClienti()
                Case "C04"
                    OPEN_Vettori()
                Case "C05"
                    OPEN_EmittentiBuoniPasto()
                Case "C14"
                    ' C14 returns to the ANAGRAFICHE panel, the same as B14.
                    ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)

                    ' NEW 5.2.6
                Case "D01"
                    OPEN_Banche()
                Case "D02"
                    OPEN_Pagamenti()
                Case "D03"
                    OPEN_Valute()
                Case "D04"
                    OPEN_Turni()
                Case "D05"
                    OPEN_Comuni()
                Case "D06"
                    OPEN_CAUSALI()
                Case "D07"
                    OPEN_ANA_VENDING_MACHINES()
                Case "D14"
                    ' D14 likewise returns to the ANAGRAFICHE panel.
                    ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)

                    ' NEW 1.23
                Case "E01"
                    OPEN_AnagraficaEdicola()
                Case "E02"
                    OPEN_EdicolaBundle()
                Case "E03"
                    OPEN_EdicolaDistribuzione()
                Case "E04"
                    OPEN_EdicolaImportazioneRalretor()
                Case "E05"
                    REQUIRE_EDI_UPDATE()
                Case "E06"
                    OPEN_SmartEDI()
                Case "E14"
                    ' E14 closes the E group by returning to the ANAGRAFICHE panel.
                    ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)

                    'NEW 1.217 -> 1.225
                Case "F01"
                ' F01 and F02 are matched but run nothing, so clicking them has no effect. F14
                ' still switches the panel to DISATTIVO.
                Case "F02"
                Case "F14"
                    ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

                Case "G01"
                    OPEN_DispositiviStampa()
                Case "G02"
                    OPEN_LabelSystem()
                Case "G03"
                    OPEN_ImpostazioniTouch()
                Case "G04"
                    OPEN_ImpronteBiometriche()
                Case "G05"
                    OPEN_StampaCards()
                Case "G06"
                    OPEN_AggiornamentoTabacchi()
                Case "G07"
                    OPEN_Impostazioni()
                Case "G08"
                    OPEN_Esercente()
                    'NEW 1.27
                Case "G14"
                    ' G14 leaves the G group by switching to DISATTIVO.
                    ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)


                    'NEW 1.202
                Case "H01"
                    OPEN_Documentistica()
                Case "H02"
                    ' H02 opens orders with two empty strings and a zero Long, which is the only
                    ' call in this handler that passes arguments.
                    OPEN_Ordini("", "", 0L)
                Case "H03"
                    OPEN_FatturaDifferita()
                Case "H04"
                    OPEN_OrdiniRicevuti()
                Case "H05"
                    OPEN_FatturazioneBuoniPasto()
                Case "H06"
                    OPEN_ResoFornitore()
                Case "H07"
                    OPEN_CassettiOperatoriBackOffice()
                Case "H08"
                    OPEN_OrdiniFast()
                Case "H09"
                    OPEN_MultiazNotaDiCredito()
                Case "H10"
                    OPEN_AdEPannello()
                Case "H11"
                    OPEN_AdECorrispettivi()
                Case "H14"
                    ' H14 leaves the H group by switching to DISATTIVO.
                    ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

                Case "I01"
                    OPEN_StampeAnagrafiche()
                Case "I02"
                    OPEN_StampeStatistiche()
                Case "I03"
                    OPEN_StampeStatistiche2()
                Case "I04"
                    OPEN_GIACENZE_VENDING_MACHINES()
                Case "I14"
                    ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

                ' Any code not listed falls through here and nothing happens. This includes the
                ' empty code left by RESET_PBP and positions a group does not assign, such as A12
                ' or B06.
                Case Else
                    'NOP
            End Select

        Catch ex As Exception
            ' Exceptions raised while opening a form or switching the panel are caught here and
            ' reported through TraceErr and Err. They do not reach the WinForms click dispatch.
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


#Region "Azioni Pulsanti Pannello Dinamico"

#Region "Articoli"


#End Region ' "Articoli"


#End Region ' "Azioni Pulsanti Pannello Dinamico"

End Class
