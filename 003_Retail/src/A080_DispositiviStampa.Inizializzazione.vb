' Workstation settings form for printing and display devices. The constructor sizes the form and
' hooks it to an optional MDI container, then builds a RidimensionamentoForm rescaler and fills
' every caption from Localizzazione. It then calls Inizializzazione, which detects the PhotoEuro
' and Azzurra ports, loads the workstation settings into Imp, and fills the installed printers,
' the receipt header and footer from Impostazioni.xml, and the workstation summary list. Imp is
' shared state: the display checkboxes write it back through SET_ImpostazioniPostazione. Choosing
' a measuring device type fills the serial and paper fields from a stored procedure.
Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region "Properity"
    ''' <summary>
    ''' The X and Y offsets are added to the border width and the title height handed to
    ''' RidimensionamentoForm. They are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Set only together with the caption of _bnInserisce in setModalita, so the two always match.
    ''' </summary>
    Private _inAggiornamento As Boolean = False
    Private _numeroCategoriePresenti As Integer = 0
    ''' <summary>
    ''' Name of the port where the device was found. It stays empty when getDenominazioneFromIDPorta
    ''' finds nothing, and Inizializzazione tests for that empty value before selecting it in the
    ''' combo.
    ''' </summary>
    Private _portaPhotoEuro As String = ""
    Private _portaAzzurra As String = ""
#End Region

#Region " Codice generato da Progettazione Windows Form "

    ''' <summary>
    ''' Any exception raised while building the form is traced and shown through Msg.Err and is not
    ''' rethrown. The caller still gets the instance, even if Inizializzazione stopped partway.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codicePostazione As String)
        MyBase.New()

        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                'expressForm se rapporto di scala è 1024x768 
                .Width = 674  'rapporto di scala 0,657 = 674x577
                .Height = 577
                ' The font size is reset to 8.25 points, keeping the inherited family and style,
                ' so scaling starts from a fixed size.
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)

                If Not IsNothing(._contenitoreMDI) Then ' ESISTE  IL FORM MADRE E QUINDI 
                    '....eredito le proprieta di scala del form madre	    
                    .MdiParent = ._contenitoreMDI
                Else
                    ' When the form stands alone, the rescaler gets only the library title and
                    ' border values, with no MDI offset added.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            With Me
                'acquisisco e animo classe di scala
                ._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + ._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + ._offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                       Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 674, 577)
            End With

            'inizializzazione controlli
            CaricaImmagini()
            ' Runs after InitializeComponent, because it writes into the controls the designer
            ' creates.
            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' Assigned just before Inizializzazione, which passes it to CaricaListaRiepilogo and
            ' shows it in _txtCodicePostazione.
            _codicePostazione = codicePostazione

            Inizializzazione()

        Catch ex As Exception
            ' The helpers called from Inizializzazione trace their errors and rethrow, so their
            ' failures are shown here once.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            'non utilizzato attualmente
            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' The window title is the localized text with three leading spaces.
                .Text = "   " & Localizzazione._DG("00500001")

                '#######################################################################################################
                '## CODICE LINGUA:
                '## 005 - A080_DispositiviStampa per A080_DispositiviStampa.vb
                '## DATA CREAZIONE      : 16/06/2007
                '## DATA MODIFICA       : 23/01/2008
                '## ULTIMO AGGIORNAMENTO: 04 mar 2010
                '#######################################################################################################
                '-----------Categorie------------------------------
                ._chkVisualizzaArticoliDisplay.Text = Localizzazione._DG("00500002") 'Visualizza Articoli in Commerciale
                ._btnDefault.Text = Localizzazione._DG("00500003") 'Default
                ._btnChiudi.Text = Localizzazione._DG("00500004") 'Chiudi
                ._lblDisplayRighe.Text = Localizzazione._DG("00500006") 'NUMERO RIGHE DISPLAY
                ._lblDisplaySize.Text = Localizzazione._DG("00500007") 'NUMERO COLONNE DISPLAY
                ._rdbMin80mm.Text = Localizzazione._DG("00500008") 'meno di 80 mm
                ._rdb80mm.Text = Localizzazione._DG("00500009") '80 mm
                ._bnElimina.Text = Localizzazione._DG("00500010") 'elimina
                ._lblRulloCarta.Text = Localizzazione._DG("00500011") 'DIAMETRO RULLO CARTA
                ._lblPercorsoChiaveRegistro.Text = Localizzazione._DG("00500012") 'PERCORSO CHIAVE REGISTRO:
                ._bnInserisce.Text = Localizzazione._DG("00500013") 'inserisce
                ._btnPath.Text = Localizzazione._DG("00500014") 'Percorso
                ._grbComunicazioneSeriale.Text = Localizzazione._DG("00500015") 'COMUNICAZIONE SERIALE
                ._grbNumReg.Text = Localizzazione._DG("00500016") 'NUMERO STOP
                ._ChkScNoFisc.Text = Localizzazione._DG("00500017") 'scontrino non fiscalizzato
                ._lblTipoMisuratore.Text = Localizzazione._DG("00500018") 'TIPO:
                ._lblCom.Text = Localizzazione._DG("00500019") 'PORTA COM:
                '----
                ._lblNomeStampante.Text = Localizzazione._DG("00500020") 'STAMPANTE SU WINDOWS:
                ._lblPercorso.Text = Localizzazione._DG("00500021") 'PERCORSO:
                ._btnAggiungiATutteCategorieLibereComande.Text = Localizzazione._DG("00500022") 'AGGIUNGI A TUTTE LE LIBERE
                ._btnRimuoviTutteCategorieComande.Text = Localizzazione._DG("00500023") 'RIMUOVI TUTTE
                ._rdbComande.Text = Localizzazione._DG("00500024") 'Comande
                ._btnRimuoviTutteCategorieInfoSec.Text = Localizzazione._DG("00500025") 'RIMUOVI TUTTE
                ._btnRimuoviTutteCategorieProspetto.Text = Localizzazione._DG("00500026") 'RIMUOVI TUTTE
                ._btnRimuoviTutteCategoriePreconto.Text = Localizzazione._DG("00500027") 'RIMUOVI TUTTE
                ._btnAggiungiATutteCategorieLibereInfoSec.Text = Localizzazione._DG("00500028") 'AGGIUNGI A TUTTE LE LIBERE
                ._rdbInfoSecondarie.Text = Localizzazione._DG("00500029") 'Informative
                ._btnAggiungiATutteCategorieLibereProspetto.Text = Localizzazione._DG("00500030") 'AGGIUNGI A TUTTE LE LIBERE
                ._rdbProspetti.Text = Localizzazione._DG("00500031") 'Prospetti
                ._btnAggiungiATutteCategorieLiberePreconto.Text = Localizzazione._DG("00500032") 'AGGIUNGI A TUTTE LE LIBERE
                ._rdbPreconti.Text = Localizzazione._DG("00500033") 'Preconti
                ._rdbScontrini.Text = Localizzazione._DG("00500034") 'Scontrini
                ._btnRimuoviTutteCategorie.Text = Localizzazione._DG("00500035") 'RIMUOVI TUTTE LE CATEGORIE
                ._btnAggiungiATutteCategorieLibere.Text = Localizzazione._DG("00500036") 'AGGIUNGI A TUTTE LE LIBERE
                ._btnResetSuddivisione.Text = Localizzazione._DG("00500037") 'AZZERA
                ._lblCodaProspetto.Text = Localizzazione._DG("00500038") 'CODA PROSPETTO
                ._btnSalvaImpostazioniProspetto.Text = Localizzazione._DG("00500039") 'SALVA
                ._lblIntestazioneProspetto.Text = Localizzazione._DG("00500040") 'INTESTAZIONE PROSPETTO
                ._lblFlusso.Text = Localizzazione._DG("00500041") 'FLUSSO:
                ._rdbFlusso03.Text = Localizzazione._DG("00500042") 'XON/XOFF
                ._rdbFlusso02.Text = Localizzazione._DG("00500043") 'HARDWARE
                ._rdbFlusso01.Text = Localizzazione._DG("00500044") 'NESSUNO
                ._lblVelocita.Text = Localizzazione._DG("00500045") 'VELOCITA':
                ._lblStato.Text = Localizzazione._DG("00500046") 'STOP:
                ._lblParita.Text = Localizzazione._DG("00500047") 'PARITA':
                ._lblDato.Text = Localizzazione._DG("00500048") 'DATO:
                ._rdbNumReg4.Text = Localizzazione._DG("00500049") '4
                ._rdbNumReg3.Text = Localizzazione._DG("00500050") '3
                ._rdbNumReg2.Text = Localizzazione._DG("00500051") '2
                ._rdbNumReg1.Text = Localizzazione._DG("00500052") '1
                ._chkVisualizzaSubtotaleDisplay.Text = Localizzazione._DG("00500053") 'VISUALIZZA SUBTOTALE DISPLAY
                ._lblSottotipoMisuratore.Text = Localizzazione._DG("00500054") 'SOTTOTIPO:
                '----
                ._tbpDispositivi.Text = Localizzazione._DG("00500061") 'Dispositivi
                ._tbpAssociazioneCategorie.Text = Localizzazione._DG("00500062") 'Associazione Categorie
                ._tbpSuddivisioneComande.Text = Localizzazione._DG("00500063") 'Suddivisione Comande
                ._tbpImpostazioni.Text = Localizzazione._DG("00500064") 'Impostazioni
                '----
                .ColumnHeader1.Text = Localizzazione._DG("00500065") 'Codice
                .ColumnHeader2.Text = Localizzazione._DG("00500066") 'Destinazione
                .ColumnHeader3.Text = Localizzazione._DG("00500067") 'Percorso
                '----
                .ColumnHeader12.Text = Localizzazione._DG("00500072") 'Codice
                .ColumnHeader13.Text = Localizzazione._DG("00500073") 'Destinazione
                .ColumnHeader14.Text = Localizzazione._DG("00500074") 'Stampante
                .ColumnHeader15.Text = Localizzazione._DG("00500075") 'Stato
                .ColumnHeader8.Text = Localizzazione._DG("00500076") 'Codice
                .ColumnHeader9.Text = Localizzazione._DG("00500077") 'Destinazione
                .ColumnHeader10.Text = Localizzazione._DG("00500078") 'Stampante
                .ColumnHeader11.Text = Localizzazione._DG("00500079") 'Stato
                .ColumnHeader16.Text = Localizzazione._DG("00500080") 'Codice 
                .ColumnHeader17.Text = Localizzazione._DG("00500081") 'Destinazione
                .ColumnHeader18.Text = Localizzazione._DG("00500082") 'Stampante
                .ColumnHeader19.Text = Localizzazione._DG("00500083") 'Stato
                .ColumnHeader7.Text = Localizzazione._DG("00500084") 'Categorie Disponibili:
                .ColumnHeader4.Text = Localizzazione._DG("00500085") 'Categorie Assegnate:
                .ColumnHeader5.Text = Localizzazione._DG("00500086") 'Categoria di Comanda
                .ColumnHeader6.Text = Localizzazione._DG("00500087") 'Suddivisioni
                '----
                .ColumnHeader26.Text = Localizzazione._DG("00500088") 'Codice Master
                .ColumnHeader27.Text = Localizzazione._DG("00500089") 'Codice Postazione
                .ColumnHeader28.Text = Localizzazione._DG("00500090") 'Denominazione
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            ' The rescaler is disposed and the field cleared when the form closes. A false result
            ' from Clean_GC is turned into an exception so the same catch reports it.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Close raises FormClosed, which releases the rescaler above.
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' IIf evaluates both localized lookups before choosing, so both keys are read on every call.
    ''' The error is traced and then rethrown so the caller's handler shows it.
    ''' </summary>
    Private Sub setModalita(ByVal aggiornamento As Boolean)
        Try
            _bnInserisce.Text = CStr(IIf(aggiornamento, Localizzazione._DG("00500502"), Localizzazione._DG("00500503")))
            _inAggiornamento = aggiornamento
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: Imp must be loaded before the two display checkboxes are set at the end, and
    ''' the summary list needs _codicePostazione, which the constructor sets first.
    ''' </summary>
    Private Sub Inizializzazione()
        Try
            'controllo abilitazione PhotoEuro
            If Not Retail.Operatore._permessi.TASTO_PHOTOEURO3 Then 'CHK SOLO PER FUNZIONI
                _lblPhotoEuro.Visible = False
                _lblPhotoEuroBack.Visible = False
                _cmbPortaPhotoEuro.Visible = False
            End If

            'rileva presenza dispositivo Photoeuro su disco fisso
            _portaPhotoEuro = getDenominazioneFromIDPorta(getIfDispositivoIsPresent(0))
            'presente, quindi carica e posiziona
            If _portaPhotoEuro <> "" Then
                ' The dropdown handler is called directly to fill the combo first, because
                ' SelectedItem can only select a name already in the items. The same pattern is
                ' used for the Azzurra combo.
                _cmbPortaDispositivo_DropDown(_cmbPortaPhotoEuro, Nothing)
                _cmbPortaPhotoEuro.SelectedItem = _portaPhotoEuro
            End If

            ' Azzurra visibility depends on a global library flag, not on operator permissions as
            ' PhotoEuro does.
            If Not Libreria_Impostazioni._VG_AZZURRAREADER_ATTIVO Then
                _pcbAzzurra.Visible = False
                _lblAzzurraBack.Visible = False
                _cmbPortaAzzurra.Visible = False
            End If

            'verifica presenza dispositivo azzurrareader su disco
            _portaAzzurra = getDenominazioneFromIDPorta(getIfDispositivoIsPresent(1))
            'presente, quindi carica e posiziona
            If _portaAzzurra <> "" Then
                _cmbPortaDispositivo_DropDown(_cmbPortaAzzurra, Nothing)
                _cmbPortaAzzurra.SelectedItem = _portaAzzurra
            End If

            'carico impostazioni attive
            Retail.Operatore.GET_ImpostazioniPostazione(Imp)

            'carico stampanti di sistema
            caricaListaStampantiInstallate()

            'carico impostazione prospetto
            caricaImpostazioniProspetto()

            'carico tutte le postazioni
            CaricaListaRiepilogo(_codicePostazione)

            'carico codice postazione
            _txtCodicePostazione.Text = _codicePostazione

            _chkVisualizzaArticoliDisplay.Checked = Imp.VISUALIZZA_ARTICOLI_DISPLAY
            _chkVisualizzaSubtotaleDisplay.Checked = Imp.VISUALIZZA_SUBTOTALE_DISPLAY
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the combo from scratch on each call. A blank first entry allows choosing no
    ''' printer. Example: with three installed printers, the combo holds four items, and index 0 is
    ''' blank.
    ''' </summary>
    Private Sub caricaListaStampantiInstallate()
        Try
            Dim i As Integer

            _cmbStampantiDiSistema.Text = ""
            _cmbStampantiDiSistema.Items.Clear()

            _cmbStampantiDiSistema.Items.Add("")
            'carico lista stampanti presenti nel PC
            For i = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
                ' Printer names are added in the order InstalledPrinters returns them.
                _cmbStampantiDiSistema.Items.Add(Printing.PrinterSettings.InstalledPrinters.Item(i).ToString)
            Next
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Makes the two display options mutually exclusive while still allowing both to be off. The
    ''' sender is identified by its control Name string, so renaming either checkbox in the designer
    ''' sends it to the Else branch.
    ''' </summary>
    Private Sub _chkForDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkVisualizzaArticoliDisplay.CheckedChanged, _chkVisualizzaSubtotaleDisplay.CheckedChanged
        Try
            If CType(sender, Control).Name = "_chkVisualizzaArticoliDisplay" Then
                If _chkVisualizzaArticoliDisplay.Checked Then
                    ' Unchecking the other box re-enters this handler for that box. The inner call
                    ' finds it unchecked, saves, and returns, so one click saves the settings
                    ' twice with the same values.
                    _chkVisualizzaSubtotaleDisplay.Checked = False
                End If
            Else
                If _chkVisualizzaSubtotaleDisplay.Checked Then
                    _chkVisualizzaArticoliDisplay.Checked = False
                End If
            End If

            ' Both flags are copied from the boxes, not from the sender alone, so Imp always
            ' mirrors the pair as currently shown.
            Imp.VISUALIZZA_ARTICOLI_DISPLAY = _chkVisualizzaArticoliDisplay.Checked
            Imp.VISUALIZZA_SUBTOTALE_DISPLAY = _chkVisualizzaSubtotaleDisplay.Checked
            Call Retail.Operatore.SET_ImpostazioniPostazione(Imp, 3)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub caricaImpostazioniProspetto()
        Try
            Dim intestazione As String, coda As String
            ' The XML stores line breaks as the two characters backslash and n, which are turned
            ' into CRLF for the multiline text box. Example: the stored text Riga1\nRiga2 loads as
            ' two lines.
            intestazione = Replace(GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), "\n", vbCrLf)
            ' Same conversion for the footer, read from the same Impostazioni.xml file under the
            ' main root.
            coda = Replace(GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbCrLf)
            _txtIntestazioneProspetto.Text = intestazione
            _txtCodaProspetto.Text = coda
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try
    End Sub

    Private Sub _btnSalvaImpostazioniProspetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSalvaImpostazioniProspetto.Click
        Try
            Dim intestazione As String, coda As String
            ' Reverses the load conversion: each CRLF becomes the literal \n before saving. A
            ' backslash-n typed by the user is saved unchanged and so comes back as a line break
            ' on the next load.
            intestazione = Replace(_txtIntestazioneProspetto.Text, vbCrLf, "\n")
            coda = Replace(_txtCodaProspetto.Text, vbCrLf, "\n")
            ' Both nodes are written separately. If the footer write fails after the header
            ' succeeded, only the header is saved, and the error is shown by the catch.
            GestioneXml.SetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()", intestazione)
            GestioneXml.SetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()", coda)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _cmbTipoMisuratore_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipoMisuratore.SelectedIndexChanged
        ' Acts only when the combo has focus, so selection changes made in code do not overwrite
        ' the fields with defaults.
        If _cmbTipoMisuratore.Focused Then
            Dim CN As New SqlClient.SqlConnection(), CM As SqlClient.SqlCommand = Nothing, DR As SqlClient.SqlDataReader, percorso As String
            Try
                If IsNothing(CN) Then
                    CN = New SqlClient.SqlConnection
                End If
                CN.ConnectionString = GestioneDB.CNS(0)
                CN.Open()

                CM = CN.CreateCommand
                With CM
                    .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_DEFAULT"
                    .CommandType = CommandType.StoredProcedure
                    ' The stored procedure is keyed by the visible combo text, not by the selected
                    ' index.
                    .Parameters.Add(New SqlClient.SqlParameter("@descrizione", Me._cmbTipoMisuratore.Text))
                End With
                DR = CM.ExecuteReader()
                With DR
                    ' Each row overwrites the same fields, so with several rows the last one wins.
                    ' With no rows, the fields keep their values, but VisualizzaOggettiNecessari
                    ' still runs.
                    Do While DR.Read()
                        _TxtVelocita.Text = DR.Item("BAUD").ToString
                        _TxtParita.Text = DR.Item("PARITA").ToString
                        _TxtDato.Text = DR.Item("DATO").ToString
                        _TxtStop.Text = DR.Item("STOP").ToString
                        ' An exact "HARDWARE" value selects _rdbFlusso02, the other listed string
                        ' selects _rdbFlusso03, and any other value, empty included, falls back to
                        ' _rdbFlusso01.
                        If CStr(DR.Item("FLUSSO").ToString) = "HARDWARE" Then
                            _rdbFlusso02.Checked = True
                        ElseIf CStr(DR.Item("FLUSSO").ToString) = "XON/OFF" Then
                            _rdbFlusso03.Checked = True
                        Else
                            _rdbFlusso01.Checked = True
                        End If
                        percorso = DR.Item("PERCORSO").ToString

                        ' PERCORSO is copied into three places: the path box, the subtype combo
                        ' text, and the system printer combo text. The printer combo takes the
                        ' text even when it matches no installed printer.
                        _TxtPercorso.Text = percorso
                        _cmbSottotipoMisuratore.Text = percorso
                        _cmbStampantiDiSistema.Text = percorso
                        Select Case CStr(DR.Item("BAUD").ToString)
                            Case "2" : _rdbNumReg2.Checked = True
                            Case "3" : _rdbNumReg3.Checked = True
                            Case "4" : _rdbNumReg4.Checked = True
                            Case Else : _rdbNumReg1.Checked = True
                        End Select
                        ' Exactly 80 selects the 80 mm option, and any other number selects the
                        ' smaller one. A null or non-numeric RULLO throws here, which skips the
                        ' display size fields and VisualizzaOggettiNecessari.
                        If Integer.Parse(CStr(DR.Item("RULLO"))) = 80 Then
                            _rdb80mm.Checked = True
                        Else
                            _rdbMin80mm.Checked = True
                        End If
                        _txtDisplaySize.Text = DR.Item("DISPLAYSIZE").ToString
                        _txtDisplayRighe.Text = DR.Item("DISPLAYRIGHE").ToString
                    Loop
                    .Close()
                End With

                ' Runs after the reader is closed, so it sees the fields as filled by the last row
                ' read.
                VisualizzaOggettiNecessari()

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            Finally
                ' This runs on success and on any failure from Open onward, so the connection is
                ' always handed to GestioneDB.KillConn.
                GestioneDB.KillConn(CN)
            End Try
        End If
    End Sub

End Class
