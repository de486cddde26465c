''' <summary>
''' Maintains a three-level hierarchy of sectors, groups and categories, plus the list of rates that
''' categories refer to, all stored through stored procedures called via GestioneDB. Each level
''' keeps a structure array filled in the same loop as its list box, so a list index also indexes
''' the array. Selecting an item loads the level below it, while clearing the selection puts that
''' level into insert mode and empties and disables the level below. The Inserisci buttons validate
''' first, checking for an empty name and then for a duplicate in the database, and then insert or
''' update according to the level's mode flag, after which the list is reloaded. With the Cambia
''' check boxes ticked, clicking a sector or group while a group or category is selected moves that
''' item under the clicked parent before navigating. Each database method opens its own connection
''' and closes it through GestioneDB.KillConn in a Finally block, and reports failures through
''' Msg.Err instead of rethrowing them.
''' </summary>
Public Class A021_SettoriGruppiCategorie

    '********************************************************************************************************
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A021_SettoriGruppiCategorie"
    Private Const MSGPREFX As String = "0057"

    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Both offsets are added to the title-height and border-width values handed to
    ''' RidimensionamentoForm in the constructor; they are forced to zero when there is no MDI
    ''' container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    Private INTESTAZIONE_MESSAGGI As String = Localizzazione._DG("00570501")
    Private RICHIESTA_MESSAGGI As String = Localizzazione._DG("00570502")

    ''' <summary>
    ''' Holds one row of SP_SETTORI_SELECT: column 0 is the code and column 1 is the name shown in
    ''' the list.
    ''' </summary>
    Private Structure SettoreInt
        Dim Codice As String
        Dim Denominazione As String
    End Structure

    ''' <summary>
    ''' Holds one row of SP_GRUPPI_SELECT_BY_SETTORE; Settore is column 2, the code of the sector
    ''' that owns the group.
    ''' </summary>
    Private Structure GruppoInt
        Dim Codice As String
        Dim Denominazione As String
        Dim Settore As String
    End Structure

    ''' <summary>
    ''' Holds one row of SP_CATEGORIE_SELECT_BY_GRUPPO, columns 0 to 8 in field order; a TipoAgio of
    ''' 1 selects the fixed radio button and any other value selects the percentage one.
    ''' </summary>
    Private Structure CategoriaInt
        Dim Codice As String
        Dim Denominazione As String
        Dim Gruppo As String
        Dim IdAliquota As Integer
        Dim Aliquota As String
        Dim Agio As Decimal
        Dim RepartoCassa As Integer
        Dim ScalaSempre As Boolean
        Dim TipoAgio As Byte
    End Structure

    ''' <summary>
    ''' Holds one row of SP_ALIQUOTE_SELECT: the numeric id that is saved with a category and the
    ''' text shown in the combo.
    ''' </summary>
    Private Structure AliquotaInt
        Dim IdAliquota As Integer
        Dim Aliquota As String
    End Structure

    ''' <summary>
    ''' True while no sector is selected, so the Inserisci button inserts; a list selection sets it
    ''' False and the same button then updates the selected sector.
    ''' </summary>
    Private _settoreInInserimento As Boolean = True
    ''' <summary>
    ''' Parallel to _lstSettori.Items: entry i is the sector shown at list index i. It is Nothing
    ''' when the procedure returned no rows.
    ''' </summary>
    Private _matriceSettori() As SettoreInt
    ''' <summary>
    ''' Code of the selected sector, empty in insert mode; groups are loaded with it as a filter and
    ''' inserted under it.
    ''' </summary>
    Private _codiceSettore As String = ""

    Private _gruppoInInserimento As Boolean = True
    Private _matriceGruppi() As GruppoInt
    ''' <summary>
    ''' Code of the selected group; a non-empty value is the condition for moving this group to
    ''' another sector, and it identifies the group on update and delete.
    ''' </summary>
    Private _codiceGruppo As String = ""

    Private _categoriaInInserimento As Boolean = True
    Private _matriceCategorie() As CategoriaInt
    ''' <summary>
    ''' Code of the selected category; a non-empty value is the condition for moving the category to
    ''' another group.
    ''' </summary>
    Private _codiceCategoria As String = ""
    ''' <summary>
    ''' Parallel to _cmbAliquota.Items, filled in the same loop, so the combo index picks the rate
    ''' id.
    ''' </summary>
    Private _matriceAliquote() As AliquotaInt
    ''' <summary>
    ''' Rate id sent on category insert and update; only _cmbAliquota_SelectedIndexChanged writes
    ''' it.
    ''' </summary>
    Private _IdAliquotaSelezionato As Integer

    ''' <summary>
    ''' Once True, the reminder shown on the first category insert is not repeated for this form
    ''' instance.
    ''' </summary>
    Private msgAssociareCategoriaVisualizzato As Boolean = False

    '********************************************************************************************************
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            Me.InitializeComponent()
            ' Copia riferimenti locali
            _chiamante = chiamante
            ' Copia riferimenti locali
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' The 820 by 604 size set here is the same pair passed as the last two arguments
                ' to RidimensionamentoForm below, so the scaler starts from the form's design
                ' size.
                .Width = 820
                .Height = 604
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)

                .Location = New Point(0, 0)
                ' Without an MDI container the offsets are zeroed before the scaler is built, so
                ' it receives only the global title and border values; with a container the
                ' caller's offsets are added to them.
                If Not IsNothing(._contenitoreMDI) Then
                    ' Form si inserisce nel contenitore MDI
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Form si inserisce come figlio diretto dello schermo
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' Ridimensionamento FORM
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 820, 604)
            ''''''''''''''''''''''''''''''''''''
            ' Carica immagini
            Me.CaricaImmagini()
            ' Caricamento testi dinamici in una lingua specifica
            Me.CaricaTesti()
            ' With _VG_errMode equal to 144 the code labels are shown; the selection handlers and
            ' the rate handler always write the current codes into them, so they then display the
            ' keys behind each selection.
            If _VG_errMode = 144 Then
                _lblCodiceSettore.Visible = True
                _lblCodiceGruppo.Visible = True
                _lblCodiceCategoria.Visible = True
                _lblIdAliquota.Visible = True
            End If
            ' Only sectors are loaded at start; groups and categories stay empty until a sector
            ' and then a group are selected.
            Call AggiornaListaSettori()
            Call CaricaListaAliquote()
            ' Selecting index 0 raises _cmbAliquota_SelectedIndexChanged, which sets
            ' _IdAliquotaSelezionato. If SP_ALIQUOTE_SELECT returned no rows this assignment
            ' throws and the Catch below reports it.
            _cmbAliquota.SelectedIndex = 0

        Catch EX As Exception
            ' A failure during construction is only reported, so the caller still receives the
            ' form object.
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    '********************************************************************************************************
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub CaricaTesti()
        Try
            With Me
                ' The static captions are taken from Localizzazione by key; the title keeps three
                ' leading spaces in front of the fetched text.
                .Text = "   " & Localizzazione._DG("00570001")
                ._grbCategorie.Text = Localizzazione._DG("00570002")
                ._grbGruppi.Text = Localizzazione._DG("00570003")
                ._grbSettori.Text = Localizzazione._DG("00570004")
                ._lblDenominazioneSettore.Text = Localizzazione._DG("00570005")
                ._btnAnnullaSettore.Text = Localizzazione._DG("00570006")
                ._btnEliminaSettore.Text = Localizzazione._DG("00570007")
                ._btnInserisciSettore.Text = Localizzazione._DG("00570008")
                ._lblDenominazioneGruppi.Text = Localizzazione._DG("00570009")
                ._btnAnnullaGruppo.Text = Localizzazione._DG("00570010")
                ._btnEliminaGruppo.Text = Localizzazione._DG("00570011")
                ._btnInserisciGruppo.Text = Localizzazione._DG("00570012")
                ._lblReparto.Text = Localizzazione._DG("00570013")
                ._lblAliquota.Text = Localizzazione._DG("00570014")
                ._lblAgio.Text = Localizzazione._DG("00570015")
                ._lblDenominazioneCategorie.Text = Localizzazione._DG("00570016")
                ._btnAnnullaCategoria.Text = Localizzazione._DG("00570017")
                ._btnEliminaCategoria.Text = Localizzazione._DG("00570018")
                ._btnInserisciCategoria.Text = Localizzazione._DG("00570019")
                ' The Reparto and Agio boxes get starting text here, but AggiornaListaCategorie
                ' and the insert-mode branch of the category handler later overwrite them with 1
                ' and 0.
                ._txtReparto.Text = Localizzazione._DG("00570020")
                ._txtAgio.Text = Localizzazione._DG("00570021")
                ._btnChiudi.Text = Localizzazione._DG("00570022")
                ._chkScalaSempre.Text = Localizzazione._DG("00570023")
            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    '********************************************************************************************************
    '***   FORM EVENTS                                                                      **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The scaler is disposed and released before F_Application.Clean_GC is called; a False
        ' result is turned into an exception only so the Catch below reports it.
        Try
            ' Vado a liberare tutte le risorse della classe di Gestione Scaling sulla Form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub
    '********************************************************************************************************
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    '********************************************************************************************************
    '***   Settori                                                                          **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub AggiornaListaSettori()
        ' Reloads the sector list from the database and leaves the form in sector insert mode with
        ' no selection.
        Dim CNSC As New SqlClient.SqlConnection
        Dim DR As SqlClient.SqlDataReader = Nothing

        _matriceSettori = Nothing
        ' If a sector was selected, clearing the selection raises
        ' _lstSettori_SelectedIndexChanged, which switches to insert mode and empties and disables
        ' the groups panel before the items are removed.
        _lstSettori.SelectedIndex = -1
        _lstSettori.Items.Clear()
        _txtDenominazioneSettore.Text = String.Empty

        ' The array, list and name box are reset before the Try, so a failed read leaves an empty
        ' list instead of stale entries.
        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                ' The reader comes back through DR; rows are taken in the order the procedure
                ' returns them.
                Call GestioneDB.FillReaderBySPInTransazione(CNSC, Nothing, "SP_SETTORI_SELECT", Nothing, DR)

                While DR.Read()
                    ' The array grows by one before each row is written into its last slot, and
                    ' the name is added to the list in the same pass, so list index i and
                    ' _matriceSettori(i) always describe the same sector.
                    AggiungiElementoMatriceSettori(_matriceSettori)
                    _matriceSettori(UBound(_matriceSettori)).Codice = DR(0).ToString
                    _matriceSettori(UBound(_matriceSettori)).Denominazione = DR(1).ToString
                    _lstSettori.Items.Add(DR(1).ToString)
                End While

            End With

        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _lstSettori_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstSettori.SelectedIndexChanged
        Try
            ' Any index above -1 must exist in _matriceSettori because both were filled together;
            ' -1 comes from the Annulla button or from a list reload.
            If _lstSettori.SelectedIndex > -1 Then
                ' The move runs before _codiceGruppo is touched, because it still names the group
                ' chosen in the previous sector and AggiornaListaGruppi below clears it. Example:
                ' group G selected under sector A, box ticked, user clicks sector B; G is moved to
                ' B and then B's groups are loaded with G among them.
                If _chkCambiaSettore.Checked And _codiceGruppo <> "" Then
                    ' Spostamento Gruppo
                    If Msg.Question("Spostare il gruppo selezionato in questo settore?") Then
                        Call AggiornaGruppo_SettoreAssociato(_matriceSettori(_lstSettori.SelectedIndex).Codice)
                    End If
                End If
                ' Caricamento valori del settore selezionato
                Call CambiaModalitaInserisciAggiornaSettori(False)
                ' _codiceSettore has to be set before AggiornaListaGruppi, which sends it as the
                ' @settore filter.
                _codiceSettore = _matriceSettori(_lstSettori.SelectedIndex).Codice
                _txtDenominazioneSettore.Text = _matriceSettori(_lstSettori.SelectedIndex).Denominazione
                _grbGruppi.Enabled = True
                _lstGruppi.BackColor = System.Drawing.SystemColors.Window
                ' Caricamento dei gruppi del settore selezionato
                Call AggiornaListaGruppi()
            Else
                ' Modalita' inserimento
                Call CambiaModalitaInserisciAggiornaSettori(True)
                ' With no sector there is nothing to filter by, so the group list is cleared
                ' directly rather than reloaded, and the panel is disabled so no group can be
                ' added without a sector.
                _codiceSettore = String.Empty
                _txtDenominazioneSettore.Text = String.Empty
                ' Clearing the group selection first runs the group handler, which in turn empties
                ' and disables the categories panel.
                _lstGruppi.SelectedIndex = -1
                _lstGruppi.Items.Clear()
                _lstGruppi.BackColor = System.Drawing.SystemColors.Control
                _grbGruppi.Enabled = False
            End If
            _lblCodiceSettore.Text = _codiceSettore
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub CambiaModalitaInserisciAggiornaSettori(ByVal inserisci As Boolean)
        Try
            ' The flag set here decides whether the Inserisci button inserts or updates; Elimina
            ' and Annulla need a selected sector, so they are disabled in insert mode.
            _settoreInInserimento = inserisci
            If inserisci Then
                _btnInserisciSettore.Text = Localizzazione._DG("00570503")
                _btnEliminaSettore.Enabled = False
                _btnAnnullaSettore.Enabled = False
            Else
                _btnInserisciSettore.Text = Localizzazione._DG("00570504")
                _btnEliminaSettore.Enabled = True
                _btnAnnullaSettore.Enabled = True
            End If
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _btnInserisciSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciSettore.Click
        'CONTROLLO VERSIONE PER INIBIRE SE NON FULL
        If Guardian._Versione = Guardian.Versioni.Standard Then
            ' In the Standard version the action is refused with an information message and
            ' nothing changes.
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
        Else
            'CONTROLLO DI ALMENO UN MODULO VERTICALE
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                ' The action is also refused when none of the six Guardian module flags is set;
                ' any one of them is enough to continue.
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
            Else
                Try
                    ' Both branches validate with ControlloDatiSettore, whose duplicate check
                    ' excludes the current name only in update mode; the mode flag then chooses
                    ' insert or update.
                    If _settoreInInserimento Then
                        If Not ControlloDatiSettore() Then
                            Exit Sub
                        End If
                        Call InserisciSettore()
                    Else
                        If Not ControlloDatiSettore() Then
                            Exit Sub
                        End If
                        Call AggiornaSettore()
                    End If
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                End Try
            End If
        End If
    End Sub
    '********************************************************************************************************
    Private Sub _btnEliminaSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaSettore.Click
        'CONTROLLO VERSIONE PER INIBIRE SE NON FULL
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
        Else
            'CONTROLLO DI ALMENO UN MODULO VERTICALE
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
            Else
                Try
                    ' EliminaSettore does its own checks and confirmation; this handler only adds
                    ' the version and module gate.
                    Call EliminaSettore()
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                End Try
            End If
        End If
    End Sub
    '********************************************************************************************************
    Private Sub _btnAnnullaSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnullaSettore.Click
        'CONTROLLO VERSIONE PER INIBIRE SE NON FULL
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
        Else
            'CONTROLLO DI ALMENO UN MODULO VERTICALE
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
            Else
                Try
                    ' Clearing the selection is all Annulla does; the selection handler then
                    ' resets the sector fields and the groups panel.
                    _lstSettori.SelectedIndex = -1
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                End Try
            End If
        End If
    End Sub
    '********************************************************************************************************
    Private Function ControlloDatiSettore() As Boolean
        ' Checks run in order and stop at the first failure, each showing its own message; the
        ' result is True only when every check passes.
        Dim ritornoControllo As Boolean = True

        Try
            ' Controllo della denominazione settore
            If _txtDenominazioneSettore.Text = String.Empty Then
                Call Msg.Info(Localizzazione._DG("00570511"))
                Return False
            End If
            ' Controllo ridondanza denominazione
            Dim eccezione As String = ""
            If Not _settoreInInserimento Then
                ' In update mode the sector's stored name is passed as the exception, so saving a
                ' sector under its own unchanged name is not counted as a duplicate; in insert
                ' mode the exception stays empty.
                eccezione = _matriceSettori(_lstSettori.SelectedIndex).Denominazione
            End If
            ' The name is trimmed before the check, matching the trimmed value that insert and
            ' update send.
            If VerificaRidondanzaSettore(_txtDenominazioneSettore.Text.Trim, eccezione) Then
                Call Msg.Info(Localizzazione._DG("00570513"))
                Return False
            End If
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try

        Return ritornoControllo
    End Function
    '********************************************************************************************************
    Private Function VerificaRidondanzaSettore(ByVal denominazione As String, ByVal eccezione As String) As Boolean
        Dim CNSC As New SqlClient.SqlConnection
        ' Starts as True, so if the call fails or the output comes back as DBNull the name is
        ' treated as already present and the save is refused.
        Dim ritornoControllo As Boolean = True

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                ' Only the name and the exception are sent, with no parent code, so any scope the
                ' procedure applies to the uniqueness check is not taken from this form's
                ' selection.
                Dim PARS(2) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@denominazione", denominazione, SqlDbType.NVarChar, 200)
                PARS(1) = GestioneDB.GetPar__IN("@eccezione", eccezione, SqlDbType.NVarChar, 200)
                ' @giapresente is an output Bit; the procedure's answer is read back from this
                ' parameter once the call returns.
                PARS(2) = GestioneDB.GetPar_OUT("@giapresente", True, SqlDbType.Bit)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_SETTORI_CHECK_FOR_DUPLICATE", PARS, 0)
                If Not IsDBNull(PARS(2).Value) Then
                    ritornoControllo = Boolean.Parse(PARS(2).Value)
                End If
 
            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try

        Return ritornoControllo
    End Function

    '********************************************************************************************************
    Private Sub InserisciSettore()
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(2) As SqlClient.SqlParameter
                ' The new sector is tied to AppParameters.Radice and AppParameters.Azienda, both
                ' upper-cased and sent as three-character NChar values; no code is sent, and the
                ' reload below shows whatever code the procedure stored.
                PARS(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                PARS(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                PARS(2) = GestioneDB.GetPar__IN("@denominazione", _txtDenominazioneSettore.Text.Trim, SqlDbType.NVarChar, 200)

                ' After the reload the sector list has no selection, so the form is back in insert
                ' mode whichever mode it was in before.
                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_SETTORI_INSERT", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaSettori()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub AggiornaSettore()
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(1) As SqlClient.SqlParameter
                ' _codiceSettore is set by the selection handler, so an update always targets the
                ' sector chosen in the list.
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceSettore, SqlDbType.NChar, 16)
                PARS(1) = GestioneDB.GetPar__IN("@denominazione", _txtDenominazioneSettore.Text.Trim, SqlDbType.NVarChar, 200)

                ' The reload clears the selection, so after an update the sector is no longer
                ' selected and its groups panel is disabled.
                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_SETTORI_UPDATE", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaSettori()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub EliminaSettore()
        ' A sector is deleted only when its group list is empty; that list holds this sector's
        ' groups because selecting the sector loaded them.
        If _lstGruppi.Items.Count > 0 Then
            Call Msg.Info(Localizzazione._DG("00570514"))
            Return
        End If
        ' The user must confirm before the delete procedure runs; declining leaves everything
        ' unchanged.
        If Not Msg.Question(Localizzazione._DG("00570515")) Then
            Return
        End If

        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(0) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceSettore, SqlDbType.NChar, 16)

                ' A successful delete is followed by a reload, which returns the sector panel to
                ' insert mode.
                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_SETTORI_DELETE", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaSettori()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub

    '********************************************************************************************************
    '***   Gruppi                                                                           **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub AggiornaListaGruppi()
        ' Reloads the groups of the sector in _codiceSettore and leaves the group panel in insert
        ' mode with no selection.
        Dim CNSC As New SqlClient.SqlConnection
        Dim DR As SqlClient.SqlDataReader = Nothing

        _matriceGruppi = Nothing
        ' If a group was selected, clearing the selection runs _lstGruppi_SelectedIndexChanged,
        ' which switches to insert mode, unticks _chkCambiaSettore, and empties and disables the
        ' categories panel.
        _lstGruppi.SelectedIndex = -1
        _lstGruppi.Items.Clear()
        _txtDenominazioneGruppo.Text = String.Empty

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(0) As SqlClient.SqlParameter
                ' Filters by _codiceSettore, so the caller must have set it to the selected sector
                ' first.
                PARS(0) = GestioneDB.GetPar__IN("@settore", _codiceSettore, SqlDbType.NChar, 16)
                Call GestioneDB.FillReaderBySPInTransazione(CNSC, Nothing, "SP_GRUPPI_SELECT_BY_SETTORE", PARS, DR)

                While DR.Read()
                    ' As with sectors, array and list are filled in one pass so their indexes line
                    ' up; column 2 holds the owning sector's code.
                    AggiungiElementoMatriceGruppi(_matriceGruppi)
                    _matriceGruppi(UBound(_matriceGruppi)).Codice = DR(0).ToString
                    _matriceGruppi(UBound(_matriceGruppi)).Denominazione = DR(1).ToString
                    _matriceGruppi(UBound(_matriceGruppi)).Settore = DR(2).ToString
                    _lstGruppi.Items.Add(DR(1).ToString)
                End While

            End With

        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _lstGruppi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstGruppi.SelectedIndexChanged
        Try
            If _lstGruppi.SelectedIndex > -1 Then
                ' The move uses _codiceCategoria before AggiornaListaCategorie clears it. The
                ' category reload then resets the category selection, and the category mode switch
                ' unticks _chkCambiaGruppo, so each tick allows one move.
                If _chkCambiaGruppo.Checked And _codiceCategoria <> "" Then
                    ' Spostamento Categoria
                    If Msg.Question("Spostare la categoria selezionata in questo gruppo?") Then
                        Call AggiornaCategoria_GruppoAssociato(_matriceGruppi(_lstGruppi.SelectedIndex).Codice)
                    End If
                End If
                ' Caricamento valori del gruppo selezionato
                Call CambiaModalitaInserisciAggiornaGruppi(False)
                ' _codiceGruppo must be set before AggiornaListaCategorie, which sends it as the
                ' @gruppo filter.
                _codiceGruppo = _matriceGruppi(_lstGruppi.SelectedIndex).Codice
                _txtDenominazioneGruppo.Text = _matriceGruppi(_lstGruppi.SelectedIndex).Denominazione
                _grbCategorie.Enabled = True
                _lstCategorie.BackColor = System.Drawing.SystemColors.Window
                ' Caricamento delle categorie del gruppo selezionato
                Call AggiornaListaCategorie()
            Else
                ' Modalita' inserimento
                Call CambiaModalitaInserisciAggiornaGruppi(True)
                ' With no group the category list is cleared directly and the panel disabled, so
                ' no category can be added without a group.
                _codiceGruppo = String.Empty
                _txtDenominazioneGruppo.Text = String.Empty
                _lstCategorie.SelectedIndex = -1
                _lstCategorie.Items.Clear()
                _lstCategorie.BackColor = System.Drawing.SystemColors.Control
                _grbCategorie.Enabled = False
            End If
            _lblCodiceGruppo.Text = _codiceGruppo
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub CambiaModalitaInserisciAggiornaGruppi(ByVal inserisci As Boolean)
        Try
            ' Both branches untick _chkCambiaSettore, so every change of group selection cancels a
            ' pending move; the box can only be ticked while a group is selected.
            _gruppoInInserimento = inserisci
            If inserisci Then
                _btnInserisciGruppo.Text = Localizzazione._DG("00570516")
                _btnEliminaGruppo.Enabled = False
                _btnAnnullaGruppo.Enabled = False
                _chkCambiaSettore.Checked = False
                _chkCambiaSettore.Enabled = False
            Else
                _btnInserisciGruppo.Text = Localizzazione._DG("00570517")
                _btnEliminaGruppo.Enabled = True
                _btnAnnullaGruppo.Enabled = True
                _chkCambiaSettore.Checked = False
                _chkCambiaSettore.Enabled = True
            End If
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _btnInserisciGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciGruppo.Click
        'CONTROLLO VERSIONE PER INIBIRE SE NON FULL
        If Guardian._Versione = Guardian.Versioni.Standard Then
            ' In the Standard version the group action is refused with the same message used for
            ' sectors.
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
        Else
            'CONTROLLO DI ALMENO UN MODULO VERTICALE
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                ' As for sectors, at least one of the six module flags must be set for the action
                ' to go ahead.
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
            Else
                Try
                    ' Both branches validate with ControlloDatiGruppo before the mode flag chooses
                    ' between insert and update.
                    If _gruppoInInserimento Then
                        If Not ControlloDatiGruppo() Then
                            Exit Sub
                        End If
                        Call InserisciGruppo()
                    Else
                        If Not ControlloDatiGruppo() Then
                            Exit Sub
                        End If
                        Call AggiornaGruppo()
                    End If
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                End Try
            End If
        End If
    End Sub
    '********************************************************************************************************
    Private Sub _btnEliminaGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaGruppo.Click
        'CONTROLLO VERSIONE PER INIBIRE SE NON FULL
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
        Else
            'CONTROLLO DI ALMENO UN MODULO VERTICALE
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
            Else
                Try
                    ' EliminaGruppo holds its own checks and confirmation; this handler only adds
                    ' the version and module gate.
                    Call EliminaGruppo()
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                End Try
            End If
        End If
    End Sub
    '********************************************************************************************************
    Private Sub _btnAnnullaGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnullaGruppo.Click
        'CONTROLLO VERSIONE PER INIBIRE SE NON FULL
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
        Else
            'CONTROLLO DI ALMENO UN MODULO VERTICALE
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"))
            Else
                Try
                    ' Clearing the selection lets the group handler reset the group fields and
                    ' disable the categories panel.
                    _lstGruppi.SelectedIndex = -1
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                End Try
            End If
        End If
    End Sub
    '********************************************************************************************************
    Private Function ControlloDatiGruppo() As Boolean
        ' Same order of checks as for sectors: empty name first, then the duplicate check,
        ' stopping at the first failure.
        Dim ritornoControllo As Boolean = True

        Try
            ' Controllo della denominazione gruppo
            If _txtDenominazioneGruppo.Text = String.Empty Then
                Call Msg.Info(Localizzazione._DG("00570524"))
                Return False
            End If
            ' Controllo ridondanza denominazione
            Dim eccezione As String = ""
            If Not _gruppoInInserimento Then
                ' In update mode the group's stored name is the exception, so keeping an unchanged
                ' name passes the duplicate check.
                eccezione = _matriceGruppi(_lstGruppi.SelectedIndex).Denominazione
            End If
            If VerificaRidondanzaGruppo(_txtDenominazioneGruppo.Text.Trim, eccezione) Then
                Call Msg.Info(Localizzazione._DG("00570526"))
                Return False
            End If
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try

        Return ritornoControllo
    End Function
    '********************************************************************************************************
    Private Function VerificaRidondanzaGruppo(ByVal denominazione As String, ByVal eccezione As String) As Boolean
        Dim CNSC As New SqlClient.SqlConnection
        ' Starts as True, so a failed call or a DBNull answer counts as a duplicate and blocks the
        ' save.
        Dim ritornoControllo As Boolean = True

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(2) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@denominazione", denominazione, SqlDbType.NVarChar, 200)
                PARS(1) = GestioneDB.GetPar__IN("@eccezione", eccezione, SqlDbType.NVarChar, 200)
                ' The duplicate answer comes back through this output Bit parameter.
                PARS(2) = GestioneDB.GetPar_OUT("@giapresente", True, SqlDbType.Bit)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_GRUPPI_CHECK_FOR_DUPLICATE", PARS, 0)
                If Not IsDBNull(PARS(2).Value) Then
                    ritornoControllo = Boolean.Parse(PARS(2).Value)
                End If

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try

        Return ritornoControllo
    End Function

    '********************************************************************************************************
    Private Sub InserisciGruppo()
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(3) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                PARS(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                PARS(2) = GestioneDB.GetPar__IN("@denominazione", _txtDenominazioneGruppo.Text.Trim, SqlDbType.NVarChar, 200)
                ' The new group is attached to the selected sector through _codiceSettore; the
                ' groups panel is enabled only while a sector is selected, so this code is set.
                PARS(3) = GestioneDB.GetPar__IN("@settore", _codiceSettore, SqlDbType.NChar, 16)

                ' The reload clears the group selection, leaving the group panel in insert mode.
                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_GRUPPI_INSERT", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaGruppi()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub AggiornaGruppo()
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(1) As SqlClient.SqlParameter
                ' _codiceGruppo identifies the group selected in the list; the update changes only
                ' its name and keeps its sector.
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceGruppo, SqlDbType.NChar, 16)
                PARS(1) = GestioneDB.GetPar__IN("@denominazione", _txtDenominazioneGruppo.Text.Trim, SqlDbType.NVarChar, 200)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_GRUPPI_UPDATE", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaGruppi()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub EliminaGruppo()
        ' A group is deleted only when its category list, loaded when the group was selected, is
        ' empty.
        If _lstCategorie.Items.Count > 0 Then
            Call Msg.Info(Localizzazione._DG("00570527"))
            Return
        End If
        ' The delete runs only after the user confirms.
        If Not Msg.Question(Localizzazione._DG("00570528")) Then
            Return
        End If

        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(0) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceGruppo, SqlDbType.NChar, 16)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_GRUPPI_DELETE", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaGruppi()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _chkCambiaSettore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCambiaSettore.CheckedChanged
        Try
            ' Only one move mode can be active at a time: ticking this box unticks the category
            ' move box, and the sector list turns yellow as the target for the next click.
            If _chkCambiaSettore.Checked Then
                _chkCambiaGruppo.Checked = False
                _lstSettori.BackColor = Color.Yellow
            Else
                ' When unticked, the sector list takes the background colour the category list has
                ' at that moment.
                _lstSettori.BackColor = _lstCategorie.BackColor
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub AggiornaGruppo_SettoreAssociato(ByVal nuovoCodiceSettore As String)
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                ' Changes only the group's sector; no list is reloaded here because the caller
                ' goes on to load the groups of the newly clicked sector, which include the moved
                ' group.
                Dim PARS(1) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceGruppo, SqlDbType.NChar, 16)
                PARS(1) = GestioneDB.GetPar__IN("@settore", nuovoCodiceSettore, SqlDbType.NChar, 16)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_GRUPPI_UPDATE_SETTORE", PARS, 0)
            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub

    '********************************************************************************************************
    '***   Categorie                                                                        **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub AggiornaListaCategorie()
        ' Reloads the categories of the group in _codiceGruppo and resets the category editor to
        ' its insert-mode defaults.
        Dim CNSC As New SqlClient.SqlConnection
        Dim DR As SqlClient.SqlDataReader = Nothing

        _matriceCategorie = Nothing
        ' If a category was selected, clearing the selection runs the category handler, which
        ' switches to insert mode and unticks _chkCambiaGruppo.
        _lstCategorie.SelectedIndex = -1
        _lstCategorie.Items.Clear()
        _txtDenominazioneCategoria.Text = String.Empty
        ' The defaults are: first rate, agio 0, reparto 1 and ScalaSempre off; setting the rate
        ' index also refreshes _IdAliquotaSelezionato through the combo handler.
        _cmbAliquota.SelectedIndex = 0
        _txtAgio.Text = 0
        _txtReparto.Text = 1
        _chkScalaSempre.Checked = False
        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(0) As SqlClient.SqlParameter
                ' Filters by _codiceGruppo, so the caller must have set it to the selected group
                ' first.
                PARS(0) = GestioneDB.GetPar__IN("@gruppo", _codiceGruppo, SqlDbType.NChar, 16)
                Call GestioneDB.FillReaderBySPInTransazione(CNSC, Nothing, "SP_CATEGORIE_SELECT_BY_GRUPPO", PARS, DR)

                While DR.Read()
                    AggiungiElementoMatriceCategorie(_matriceCategorie)
                    _matriceCategorie(UBound(_matriceCategorie)).Codice = DR(0).ToString
                    _matriceCategorie(UBound(_matriceCategorie)).Denominazione = DR(1).ToString
                    _matriceCategorie(UBound(_matriceCategorie)).Gruppo = DR(2).ToString
                    ' Columns 3, 5 and 6 go through ToString and back to Integer or Decimal by
                    ' implicit conversion, while columns 7 and 8 are assigned directly to Boolean
                    ' and Byte. A DBNull in any of them raises an error that the Catch reports,
                    ' and the list keeps only the rows read before it.
                    _matriceCategorie(UBound(_matriceCategorie)).IdAliquota = DR(3).ToString
                    _matriceCategorie(UBound(_matriceCategorie)).Aliquota = DR(4).ToString
                    _matriceCategorie(UBound(_matriceCategorie)).Agio = DR(5).ToString
                    _matriceCategorie(UBound(_matriceCategorie)).RepartoCassa = DR(6).ToString
                    _matriceCategorie(UBound(_matriceCategorie)).ScalaSempre = DR(7)
                    _matriceCategorie(UBound(_matriceCategorie)).TipoAgio = DR(8)
                    _lstCategorie.Items.Add(DR(1).ToString)
                End While

            End With

        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _lstCategorie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCategorie.SelectedIndexChanged
        Try
            ' Any index above -1 matches an entry of _matriceCategorie because both were filled in
            ' the same loop.
            If _lstCategorie.SelectedIndex > -1 Then
                ' Caricamento valori della categoria selezionata
                Call CambiaModalitaInserisciAggiornaCategorie(False)
                _codiceCategoria = _matriceCategorie(_lstCategorie.SelectedIndex).Codice
                _txtDenominazioneCategoria.Text = _matriceCategorie(_lstCategorie.SelectedIndex).Denominazione
                ' The rate is chosen in the combo by its text, not by its id;
                ' _IdAliquotaSelezionato, which saving sends, changes only through the combo's
                ' selection handler.
                _cmbAliquota.Text = _matriceCategorie(_lstCategorie.SelectedIndex).Aliquota
                _txtAgio.Text = _matriceCategorie(_lstCategorie.SelectedIndex).Agio
                _txtReparto.Text = _matriceCategorie(_lstCategorie.SelectedIndex).RepartoCassa
                _chkScalaSempre.Checked = _matriceCategorie(_lstCategorie.SelectedIndex).ScalaSempre
                ' A TipoAgio of 1 selects the fixed radio button and any other value selects the
                ' percentage one, matching the 1 or 0 that insert and update send.
                If _matriceCategorie(_lstCategorie.SelectedIndex).TipoAgio = 1 Then
                    _rbTipoAgioFisso.Checked = True
                Else
                    _rbTipoAgioPerc.Checked = True
                End If
            Else
                ' Modalita' inserimento
                Call CambiaModalitaInserisciAggiornaCategorie(True)
                _codiceCategoria = String.Empty
                _txtDenominazioneCategoria.Text = String.Empty
                ' The fields return to the same defaults that AggiornaListaCategorie uses.
                _cmbAliquota.SelectedIndex = 0
                _txtAgio.Text = 0
                _txtReparto.Text = 1
                _chkScalaSempre.Checked = False
            End If
            _lblCodiceCategoria.Text = _codiceCategoria
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub CambiaModalitaInserisciAggiornaCategorie(ByVal inserisci As Boolean)
        Try
            ' Both branches untick _chkCambiaGruppo, so changing the category selection cancels a
            ' pending move; the box can only be ticked while a category is selected.
            _categoriaInInserimento = inserisci
            If inserisci Then
                _btnInserisciCategoria.Text = Localizzazione._DG("00570529")
                _btnEliminaCategoria.Enabled = False
                _btnAnnullaCategoria.Enabled = False
                _chkCambiaGruppo.Checked = False
                _chkCambiaGruppo.Enabled = False
            Else
                _btnInserisciCategoria.Text = Localizzazione._DG("00570530")
                _btnEliminaCategoria.Enabled = True
                _btnAnnullaCategoria.Enabled = True
                _chkCambiaGruppo.Checked = False
                _chkCambiaGruppo.Enabled = True
            End If
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _btnInserisciCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciCategoria.Click
        Try
            ' Unlike the sector and group buttons, the category buttons run without the Guardian
            ' version and module checks.
            If _categoriaInInserimento Then
                ' The reminder appears once per form instance, on the first insert attempt and
                ' before validation, so even an attempt that fails validation uses it up.
                If Not msgAssociareCategoriaVisualizzato Then
                    Msg.Info("Ricordarsi di associare le nuove categorie al registratore fiscale.")
                    msgAssociareCategoriaVisualizzato = True
                End If

                If Not ControlloDatiCategoria() Then
                    Exit Sub
                End If
                Call InserisciCategoria()
            Else
                ' Update mode validates the same way, with the stored name excluded from the
                ' duplicate check.
                If Not ControlloDatiCategoria() Then
                    Exit Sub
                End If
                Call AggiornaCategoria()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _btnEliminaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEliminaCategoria.Click
        Try
            ' EliminaCategoria asks the database whether the category can be removed before it
            ' asks the user.
            Call EliminaCategoria()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _btnAnnullaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnullaCategoria.Click
        Try
            ' Clearing the selection lets the category handler restore the insert-mode defaults.
            _lstCategorie.SelectedIndex = -1
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Function ControlloDatiCategoria() As Boolean
        ' Checks run in order and stop at the first failure: name, agio, reparto, rate text, then
        ' the duplicate check. Example: name "Bibite", agio "12", reparto "" stops at the reparto
        ' check.
        Dim ritornoControllo As Boolean = True

        Try
            ' Controllo dei dati della categoria
            If _txtDenominazioneCategoria.Text = String.Empty Then
                Call Msg.Info(Localizzazione._DG("00570531"))
                Return False
            ElseIf Not IsNumeric(_txtAgio.Text) Then
                Call Msg.Info(Localizzazione._DG("00570532"))
                Return False
            ElseIf Not Integer.TryParse(_txtReparto.Text, Nothing) Then
                Call Msg.Info(Localizzazione._DG("00570533"))
                Return False
            ElseIf _cmbAliquota.Text = String.Empty Then
                Call Msg.Info(Localizzazione._DG("00570534"))
                Return False
            End If

            ' Controllo ridondanza categoria
            Dim eccezione As String = ""
            If Not _categoriaInInserimento Then
                ' In update mode the category's stored name is the exception, so an unchanged name
                ' passes the duplicate check.
                eccezione = _matriceCategorie(_lstCategorie.SelectedIndex).Denominazione
            End If
            If VerificaRidondanzaCategoria(_txtDenominazioneCategoria.Text.Trim, eccezione) Then
                Call Msg.Info(Localizzazione._DG("00570535"))
                Return False
            End If

        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        End Try

        Return ritornoControllo
    End Function
    '********************************************************************************************************
    Private Function VerificaRidondanzaCategoria(ByVal denominazione As String, ByVal eccezione As String) As Boolean
        Dim CNSC As New SqlClient.SqlConnection
        ' Starts as True, so a failed call or a DBNull answer counts as a duplicate and blocks the
        ' save.
        Dim ritornoControllo As Boolean = True

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(2) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@denominazione", denominazione, SqlDbType.NVarChar, 200)
                PARS(1) = GestioneDB.GetPar__IN("@eccezione", eccezione, SqlDbType.NVarChar, 200)
                ' The duplicate answer comes back through this output Bit parameter, as in the
                ' sector and group checks.
                PARS(2) = GestioneDB.GetPar_OUT("@giapresente", True, SqlDbType.Bit)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_CATEGORIE_CHECK_FOR_DUPLICATE", PARS, 0)
                If Not IsDBNull(PARS(2).Value) Then
                    ritornoControllo = Boolean.Parse(PARS(2).Value)
                End If

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try

        Return ritornoControllo
    End Function

    '********************************************************************************************************
    Private Sub InserisciCategoria()
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                ' Nine parameters: the two upper-cased keys, the trimmed name, the parent group,
                ' the rate id, agio, reparto, ScalaSempre and the agio type.
                Dim PARS(8) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                PARS(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                PARS(2) = GestioneDB.GetPar__IN("@denominazione", _txtDenominazioneCategoria.Text.Trim, SqlDbType.NVarChar, 200)
                PARS(3) = GestioneDB.GetPar__IN("@gruppo", _codiceGruppo, SqlDbType.NChar, 16)
                ' The rate id comes from the combo's selection handler, so the saved rate is the
                ' last item selected in the combo.
                PARS(4) = GestioneDB.GetPar__IN("@idaliquota", _IdAliquotaSelezionato, SqlDbType.Int)
                ' Agio is parsed as Decimal and sent with SqlDbType.Float; reparto is parsed as
                ' Integer, which validation has already tested.
                PARS(5) = GestioneDB.GetPar__IN("@agio", Decimal.Parse(_txtAgio.Text), SqlDbType.Float)
                PARS(6) = GestioneDB.GetPar__IN("@repartocassa", Integer.Parse(_txtReparto.Text), SqlDbType.Int)
                PARS(7) = GestioneDB.GetPar__IN("@scalaSempre", _chkScalaSempre.Checked, SqlDbType.Bit)
                ' Fixed maps to 1 and anything else to 0; the selection handler reads the same
                ' mapping back.
                PARS(8) = GestioneDB.GetPar__IN("@tipoAgio", IIf(_rbTipoAgioFisso.Checked, 1, 0), SqlDbType.TinyInt)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_CATEGORIE_INSERT", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaCategorie()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub AggiornaCategoria()
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(6) As SqlClient.SqlParameter
                ' The update carries no group code: a category changes group only through
                ' AggiornaCategoria_GruppoAssociato.
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceCategoria, SqlDbType.NChar, 16)
                PARS(1) = GestioneDB.GetPar__IN("@denominazione", _txtDenominazioneCategoria.Text.Trim, SqlDbType.NVarChar, 200)
                PARS(2) = GestioneDB.GetPar__IN("@idaliquota", _IdAliquotaSelezionato, SqlDbType.Int)
                PARS(3) = GestioneDB.GetPar__IN("@agio", Decimal.Parse(_txtAgio.Text), SqlDbType.Float)
                PARS(4) = GestioneDB.GetPar__IN("@repartocassa", Integer.Parse(_txtReparto.Text), SqlDbType.Int)
                PARS(5) = GestioneDB.GetPar__IN("@scalaSempre", _chkScalaSempre.Checked, SqlDbType.Bit)
                PARS(6) = GestioneDB.GetPar__IN("@tipoAgio", IIf(_rbTipoAgioFisso.Checked, 1, 0), SqlDbType.TinyInt)

                ' The reload clears the selection, so after saving the editor is back in insert
                ' mode with the default values.
                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_CATEGORIE_UPDATE", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaCategorie()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub EliminaCategoria()
        ' A result of 0 lets the delete proceed, while 1, 2 and 3 each block it with their own
        ' message. Any other value has no case, so it also falls through to the confirmation.
        Select Case CategoriaCancellabile(_codiceCategoria)
            Case 0
            Case 1
                Call Msg.Info(Localizzazione._DG("00570536"))
                Return
            Case 2
                Call Msg.Info(Localizzazione._DG("00570537"))
                Return
            Case 3
                Call Msg.Info(Localizzazione._DG("00570538"))
                Return
        End Select
        ' The delete runs only after the user confirms.
        If Not Msg.Question(Localizzazione._DG("00570539")) Then
            Return
        End If

        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(0) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceCategoria, SqlDbType.NChar, 16)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_CATEGORIE_DELETE", PARS, 0)
                ' Ricarico la lista
                Call AggiornaListaCategorie()

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Function CategoriaCancellabile(ByVal codice As String) As Integer
        Dim CNSC As New SqlClient.SqlConnection
        ' Starts at 3, so a failed call or a DBNull output is returned as 3 and EliminaCategoria
        ' refuses the delete.
        Dim ritornoControllo As Integer = 3

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Dim PARS(1) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@codice", codice, SqlDbType.NChar, 16)
                ' @cancellabile is an output Int starting at 0; the integer the procedure sets in
                ' it is returned as the result.
                PARS(1) = GestioneDB.GetPar_OUT("@cancellabile", 0, SqlDbType.Int)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_CATEGORIE_CHECK_BEFORE_DELETE", PARS, 0)
                If Not IsDBNull(PARS(1).Value) Then
                    ritornoControllo = Integer.Parse(PARS(1).Value)
                End If

            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try

        Return ritornoControllo
    End Function
    '********************************************************************************************************
    Private Sub _chkCambiaGruppo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkCambiaGruppo.CheckedChanged
        Try
            ' Mirrors _chkCambiaSettore_CheckedChanged: only one move box can be ticked at a time,
            ' and the group list turns yellow as the target for the next click.
            If _chkCambiaGruppo.Checked Then
                _chkCambiaSettore.Checked = False
                _lstGruppi.BackColor = Color.Yellow
            Else
                ' When unticked, the group list takes the background colour the category list has
                ' at that moment.
                _lstGruppi.BackColor = _lstCategorie.BackColor
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub AggiornaCategoria_GruppoAssociato(ByVal nuovoCodiceGruppo As String)
        Dim CNSC As New SqlClient.SqlConnection

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                ' Only the category's group changes; the caller then loads the categories of the
                ' clicked group, where the moved category appears.
                Dim PARS(1) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@codice", _codiceCategoria, SqlDbType.NChar, 16)
                PARS(1) = GestioneDB.GetPar__IN("@gruppo", nuovoCodiceGruppo, SqlDbType.NChar, 16)

                Call GestioneDB.EseguiSPInTransazione(CNSC, Nothing, "SP_CATEGORIE_UPDATE_GRUPPO", PARS, 0)
            End With
        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub CaricaListaAliquote()
        ' Loads the rates once, from the constructor; the combo and _matriceAliquote are filled
        ' together so their indexes line up.
        Dim CNSC As New SqlClient.SqlConnection
        Dim DR As SqlClient.SqlDataReader = Nothing

        _matriceAliquote = Nothing
        _cmbAliquota.Items.Clear()

        Try
            With CNSC
                .ConnectionString = GestioneDB.CNS
                .Open()

                Call GestioneDB.FillReaderBySPInTransazione(CNSC, Nothing, "SP_ALIQUOTE_SELECT", Nothing, DR)

                While DR.Read()
                    ' Column 0 is the rate id, stored through ToString and implicit conversion to
                    ' Integer, and column 1 is the text shown in the combo.
                    AggiungiElementoMatriceAliquote(_matriceAliquote)
                    _matriceAliquote(UBound(_matriceAliquote)).IdAliquota = DR(0).ToString
                    _matriceAliquote(UBound(_matriceAliquote)).Aliquota = DR(1).ToString
                    _cmbAliquota.Items.Add(DR(1).ToString)
                End While

            End With

        Catch EX As Exception
            Msg.Err(GestioneErrori.TraceErr(EX, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(CNSC)
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub _cmbAliquota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbAliquota.SelectedIndexChanged
        Try
            ' Relies on combo index i matching _matriceAliquote(i). If the index is -1 the lookup
            ' throws, the Catch reports it, and _IdAliquotaSelezionato keeps its previous value.
            _IdAliquotaSelezionato = _matriceAliquote(_cmbAliquota.SelectedIndex).IdAliquota

            _lblIdAliquota.Text = _IdAliquotaSelezionato

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    '********************************************************************************************************
    '***   Array Helper for Settori                                                         **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub AggiungiElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt)
        ' Grows the array by one slot and keeps the existing entries: Nothing becomes a
        ' one-element array with UBound 0, and an array with UBound 2 becomes UBound 3. The caller
        ' then fills the new last slot.
        Dim dimensioneMatrice As Integer
        Try
            dimensioneMatrice = 0
            If Not IsNothing(matriceOggetti) Then
                dimensioneMatrice = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch EX As Exception
            ' Rethrows so the error reaches the calling loader, whose Catch reports it.
            Throw EX
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub RimuoviElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt, ByVal indiceElemento As Integer)
        ' Removes one entry by shifting later entries left and shrinking the array by one.
        ' Example: four entries (UBound 3), remove index 1; slots 2 and 3 move to 1 and 2 and the
        ' array is cut to UBound 2.
        Try
            Dim indiceRiordinamento As Integer

            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    ' Removing the only entry sets the array to Nothing, the same empty state the
                    ' loaders and the add helper use; an index outside 0 to UBound, or a Nothing
                    ' array, leaves it unchanged.
                    If UBound(matriceOggetti) > 0 Then
                        For indiceRiordinamento = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(indiceRiordinamento) = matriceOggetti(indiceRiordinamento + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch EX As Exception
            Throw EX
        End Try
    End Sub

    '********************************************************************************************************
    '***   Array Helper for Gruppi                                                          **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub AggiungiElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt)
        ' Same growth rule as AggiungiElementoMatriceSettori, applied to group rows;
        ' AggiornaListaGruppi calls it once for each row.
        Dim dimensioneMatrice As Integer
        Try
            dimensioneMatrice = 0
            If Not IsNothing(matriceOggetti) Then
                dimensioneMatrice = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch EX As Exception
            ' Rethrows so AggiornaListaGruppi's Catch reports the error.
            Throw EX
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub RimuoviElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt, ByVal indiceElemento As Integer)
        ' Same shift-and-shrink removal as for sectors, applied to group rows; removing the last
        ' remaining entry leaves Nothing.
        Try
            Dim indiceRiordinamento As Integer

            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For indiceRiordinamento = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(indiceRiordinamento) = matriceOggetti(indiceRiordinamento + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch EX As Exception
            Throw EX
        End Try
    End Sub

    '********************************************************************************************************
    '***   Array Helper for Categorie                                                       **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub AggiungiElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt)
        ' Same growth rule, applied to category rows; AggiornaListaCategorie calls it once for
        ' each row before filling the new slot.
        Dim dimensioneMatrice As Integer
        Try
            dimensioneMatrice = 0
            If Not IsNothing(matriceOggetti) Then
                dimensioneMatrice = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch EX As Exception
            ' Rethrows so AggiornaListaCategorie's Catch reports the error.
            Throw EX
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub RimuoviElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt, ByVal indiceElemento As Integer)
        ' Same shift-and-shrink removal, applied to category rows; an out-of-range index leaves
        ' the array as it is.
        Try
            Dim indiceRiordinamento As Integer

            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For indiceRiordinamento = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(indiceRiordinamento) = matriceOggetti(indiceRiordinamento + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch EX As Exception
            Throw EX
        End Try
    End Sub

    '********************************************************************************************************
    '***   Array Helper for Aliquote                                                       **********************
    '********************************************************************************************************

    '********************************************************************************************************
    Private Sub AggiungiElementoMatriceAliquote(ByRef matriceOggetti() As AliquotaInt)
        ' Same growth rule, applied to rate rows; CaricaListaAliquote calls it once for each row.
        Dim dimensioneMatrice As Integer
        Try
            dimensioneMatrice = 0
            If Not IsNothing(matriceOggetti) Then
                dimensioneMatrice = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(dimensioneMatrice)
        Catch EX As Exception
            ' Rethrows so CaricaListaAliquote's Catch reports the error.
            Throw EX
        End Try
    End Sub
    '********************************************************************************************************
    Private Sub RimuoviElementoMatriceAliquote(ByRef matriceOggetti() As AliquotaInt, ByVal indiceElemento As Integer)
        ' Same shift-and-shrink removal, applied to rate rows; removing the only entry leaves
        ' Nothing.
        Try
            Dim indiceRiordinamento As Integer

            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For indiceRiordinamento = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(indiceRiordinamento) = matriceOggetti(indiceRiordinamento + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch EX As Exception
            Throw EX
        End Try
    End Sub

End Class
