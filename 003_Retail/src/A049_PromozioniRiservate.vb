' Lets an operator attach promotions to customers, either in bulk by filter criteria or one
' customer at a time from a grid, and remove them again. AGGIORNA_DATI loads the customer list
' from a stored procedure into _DT_PromozioniClienti. That table feeds _dgvElenco and is also the
' row set _btnApplica_Click filters, writing a delete-then-insert into PROMOZIONI_CLIENTI for each
' row that passes. Promotion and customer-type choices come back from one shared modal search form
' through its valoreConfermato event; _ricercaMODE is set before opening it to say how the
' returned row is used. Age bounds are typed on a modal keypad whose events fill buffer fields
' that the click handler reads after ShowDialog returns.
Imports System.Data.SqlClient
Public Class A049_PromozioniRiservate
    ''' <summary>
    ''' Resizing helper built in the constructor from the 1024x768 design size and the window size;
    ''' it is disposed and cleared in Me_FormClosed, so it lives only as long as the form.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    '--------------------------------------------------------------------------------
    Const NOMEFORM As String = "A049_PromozioniRiservate"
    Const MSGPREFX As String = "????"
    ''' <summary>
    ''' Container and caller passed to the constructor. With a container the form becomes an MDI
    ''' child at 0,0; without one it is centered and the offsets below are zeroed.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra X and Y offsets added to the global border width and title height given to
    ''' RidimensionamentoForm; Nothing on a Decimal means 0.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    'buffer
    Private IDPromozione As String = ""
    ''' <summary>
    ''' Promotion chosen through the search form in mode 200. An empty IDPromozione makes
    ''' CONTROLLO_DATI refuse Apply, and both Apply and remove-all clear it, so each bulk apply
    ''' needs a fresh choice.
    ''' </summary>
    Private DENOMINAZIONEPromozione As String = ""

    ''' <summary>
    ''' Customer type chosen through the search form in mode 130 and cleared by either TIPOLOGIA
    ''' radio. Only the emptiness of IDTipologia is checked; the row filter in _btnApplica_Click
    ''' compares the type name shown in _lblTIPOLOGIA.
    ''' </summary>
    Private IDTipologia As String = ""
    Private DENOMINAZIONETipologia As String = ""

    'Gestione colori
    Private disableColor As Color = Color.FromArgb(CType(255, Byte), CType(224, Byte), CType(224, Byte), CType(224, Byte))

    'dt base clienti
    Private _DT_PromozioniClienti As DataTable = Nothing

    'buffer per che ricerca effettuare nella stessa form
    Private _bufferIDCLIENTEDGV As String = ""
    ''' <summary>
    ''' Client id and grid row saved by an ASSEGNA click. The search form returns its choice later
    ''' through _frmRicerca_valoreConfermato in mode 201, which uses these to write the assignment
    ''' and scroll back to that row.
    ''' </summary>
    Private _bufferRIGAVISUALIZZATADGV As Integer = 0

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        ' Order: designer controls, size and position, resize helper, filter reset, data load,
        ' then an END key press. RESET_FILTRI checks each no-filter radio, which can raise the
        ' CheckedChanged handlers that clear and disable the criteria inputs before the list is
        ' bound.
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '---- setup estetico della form -----
            Dim widthFinestra As Integer = 838
            ' The 838x625 window is centered on a 1024x768 screen: left = (1024-838)/2 = 93, top =
            ' (768-625)/2 = 71.5, which the Integer assignment rounds to even, giving 72.
            Dim heightFinestra As Integer = 625
            Dim leftPOS As Integer = (((1024 - widthFinestra) / 2))
            Dim topPOS As Integer = (((768 - heightFinestra) / 2))

            With Me
                .Width = widthFinestra
                .Height = heightFinestra

                'font
                Dim fontDimension As Decimal = 8.25
                ' Font size is fixed at 8.25 points, keeping the family and style already set on
                ' the form.
                .Font = New System.Drawing.Font(Me.Font.FontFamily, Convert.ToSingle(fontDimension), Me.Font.Style)

                'posizione della form
                If Not IsNothing(_contenitoreMDI) Then
                    ' An MDI child is placed at the container's top-left corner; the centered
                    ' position is used only without a container.
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(leftPOS, topPOS)
                End If

                ' Without a container the offsets are forced to 0, so RidimensionamentoForm gets
                ' only the global title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            '----------------------------------------

            'Inizializzo le variabili che gestiscono il ridimensionamento automatico del Form
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, widthFinestra, heightFinestra)

            'imposto immagini associate alla form
            CaricaImmagini()

            'carico i testi associati alla form
            CaricaTesti()

            'setup della form per la gestione degli errori
            If _VG_errMode = 144 Then
            End If

            'carico i filtri
            RESET_FILTRI()

            'ricarico l'elenco
            AGGIORNA_DATI()

            'posizione vista dell'elenco alla fine
            SendKeys.Send("{END}")
        Catch ex As Exception
            ' A failure during setup is only reported, so the caller still receives the form
            ' instance.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    '   Imposta immagini per i controlli 
    ' ********************************************************************************
    Private Sub CaricaImmagini()
        Try
            Const MSGPREFX_S As String = MSGPREFX + "CaricaImmagini : "

            With Me
                '---- images....

            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    '   Carica i testi da visualizzare nei controlli
    ' ********************************************************************************
    Private Sub CaricaTesti()
        Try
            Const MSGPREFX_S As String = MSGPREFX + "CaricaTesti : "

            With Me
                '---- texts....

            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    '   Chiude form corrente
    ' ********************************************************************************
    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        ' Closing goes through Me_FormClosed, which releases the resizing helper.
        Try
            Const MSGPREFX_S As String = MSGPREFX + "btnChiudi_Click : "

            'Chiude form
            Me.Close()


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    'deactivate
    ' ********************************************************************************
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
            Const MSGPREFX_S As String = MSGPREFX + "Me_Deactivate : "

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    'close
    ' ********************************************************************************
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Const MSGPREFX_S As String = MSGPREFX + "Me_Closing : "

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    'closed
    ' ********************************************************************************
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Const MSGPREFX_S As String = MSGPREFX + "Me_FormClosed : "

            'Rilascio l'oggetto per la gestione del ridimensionamento del form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A failed Clean_GC is turned into an exception so it is reported through the same
            ' Msg.Err path as other errors.
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    '   resetta i filtri
    ' ********************************************************************************
    Private Sub RESET_FILTRI()
        Try
            Const MSGPREFX_S As String = MSGPREFX + "RESET_FILTRI : "

            ' Checking a radio unchecks the others in its group, so each of the five groups
            ' returns to its no-filter option. The ETA, LAVORO, CITTA and TIPOLOGIA handlers then
            ' clear their inputs; the sex group has no handler here. The chosen promotion is left
            ' alone, and callers clear it themselves.
            _rdbSESSO_NF.Checked = True
            _rdbETA_NF.Checked = True
            _rdbLAVORO_NF.Checked = True
            _rdbCITTA_NF.Checked = True
            _rdbTIPOLOGIA_NF.Checked = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    '   aggiorna l'elenco dei dati
    ' ********************************************************************************
    Private Sub AGGIORNA_DATI()
        Try
            Const MSGPREFX_S As String = MSGPREFX + "AGGIORNA_DATI : "

            'Reset della select
            _DT_PromozioniClienti = Nothing

            ' PROMOZIONI_CLIENTI_GET_DT always returns a DataTable, empty or partly filled when
            ' the query fails, so the grid and later Apply loops never get Nothing from here.
            _DT_PromozioniClienti = PROMOZIONI_CLIENTI_GET_DT()

            ' The same table is what _btnApplica_Click filters, so a bulk apply works on the rows
            ' loaded by the last refresh, not on a new query.
            _dgvElenco.DataSource = _DT_PromozioniClienti

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ' ********************************************************************************
    '   applica la promozione ai clienti
    ' ********************************************************************************
    Private Sub _btnApplica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnApplica.Click
        ' Steps: validate, ask for confirmation, walk every loaded row through the sex, age, job,
        ' CAP and type tests, and write the promotion for each row that passes all of them. Then
        ' reset the filters, reload and clear the chosen promotion.
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_btnApplica_Click : "

            '----controllo dei dati inseriti
            If Not CONTROLLO_DATI() Then Exit Sub

            '---conferma----
            If Not Msg.Question("Applicare la promozione secondo i criteri selezionati?", True, 0) Then Exit Sub

            '---applica la promozione al gruppo di clienti individuati per i criteri selezionati ---
            If Not IsNothing(_DT_PromozioniClienti) Then
                ' The row set must supply IDCLIENTE, DENOMINAZIONE, SESSO, ETA, PROFESSIONE, CAP
                ' and TIPOLOGIA. A missing column throws, which ends the loop in the outer
                ' handler, with rows already processed written to the database.
                Dim MYROW As DataRow
                Dim IDCLIENTE As String
                Dim DENOMINAZIONECLIENTE As String

                For Each MYROW In _DT_PromozioniClienti.Rows
                    ' Trim is called late-bound on the column value, so the id is used as text. A
                    ' blank id makes PROMOZIONI_CLIENTI_INSERT_UPDATE return without writing.
                    IDCLIENTE = MYROW.Item("IDCLIENTE").trim
                    DENOMINAZIONECLIENTE = MYROW.Item("DENOMINAZIONE").trim

                    'SESSO (se rispetta i criteri altrimenti no Assegnazione gruppo)
                    Dim passaSessoM As Integer = If(_rdbSESSO_NF.Checked = False AndAlso (Not (_rdbSESSO_M.Checked AndAlso MYROW.Item("SESSO").ToString.Trim = "M")), 0, 1)
                    ' passaSessoM is 1 with no sex filter, or with men selected and SESSO "M". passaSessoF is 1
                    ' with women selected and SESSO "F". SESSO is trimmed but compared
                    ' case-sensitively.
                    Dim passaSessoF As Integer = If(Not (_rdbSESSO_F.Checked AndAlso MYROW.Item("SESSO").ToString.Trim = "F"), 0, 1)
                    ' A row goes on only if one of the two sex tests gave 1. With the female
                    ' option checked and SESSO "M", passaSessoM is 0 because a filter is set and
                    ' the male option is unchecked, and passaSessoF is 0 too, so the row is
                    ' skipped.
                    If passaSessoM = 0 And passaSessoF = 0 Then Continue For

                    'ETA (se rispetta i criteri altrimenti no Assegnazione gruppo)
                    If _rdbETA_NF.Checked = False AndAlso IsDBNull(MYROW.Item("ETA")) Then Continue For
                    ' With the at-most option checked, Not(at-least Checked) is True and OrElse
                    ' stops there. passaEtaMinima is then 0 and the decision falls to
                    ' passaEtaMassima, without reading the at-least label.
                    Dim passaEtaMinima As Integer = If(_rdbETA_NF.Checked = False AndAlso (Not (_rdbETA_MaggioreUgualeA.Checked) OrElse CInt(MYROW.Item("ETA")) < CInt(_lblETA_MaggioreUgualeA.Text)), 0, 1)
                    ' passaEtaMassima is 1 only with the at-most option checked and ETA not above the bound,
                    ' so a bound of 18 keeps ages up to 18. OrElse short-circuits, so CInt never
                    ' reads the empty label of an unchecked option.
                    Dim passaEtaMassima As Integer = If(Not (_rdbETA_MinoreUgualeA.Checked) OrElse CInt(MYROW.Item("ETA")) > CInt(_lblETA_MinoreUgualeA.Text), 0, 1)
                    ' passaEtaMinimaOMassima is 1 when no age filter is set, when the at-least test passes (ETA
                    ' at or above its bound, e.g. 18 keeps 18 and up) or when the at-most test
                    ' passes. ETA is read with CInt only once an option other than any-age is
                    ' checked. A row with a DBNull ETA is skipped before that point, so it does
                    ' not match any age filter.
                    Dim passaEtaMinimaOMassima As Integer = passaEtaMinima Or passaEtaMassima
                    ' passaEtaTra is inclusive at both ends: with the defaults 18 and 90, ETA 18
                    ' and 90 give 1, while 17 and 91 give 0. AndAlso keeps CInt off the empty
                    ' labels when the between option is unchecked.
                    Dim passaEtaTra As Integer = If(_rdbETA_CompresaTraE.Checked AndAlso Not (CInt(MYROW.Item("ETA")) < CInt(_lblETA_CompresaTra.Text) OrElse CInt(MYROW.Item("ETA")) > CInt(_lblETA_E.Text)), 1, 0)
                    ' Traced with between 18..90 and ETA 17: passaEtaMinima and passaEtaMassima
                    ' are 0 because their options are unchecked, and passaEtaTra is 0, so the row
                    ' is skipped. And on 0/1 Integers works bitwise and gives the same result as a
                    ' logical test.
                    If passaEtaMinimaOMassima = 0 And passaEtaTra = 0 Then Continue For

                    'LAVORO (se rispetta i criteri altrimenti no Assegnazione gruppo)
                    Dim passaLavoro As Integer = If(_rdbLAVORO_NF.Checked = False AndAlso (Not (_rdbLAVORO_SoloPer.Checked AndAlso MYROW.Item("PROFESSIONE").ToString.ToUpper.Trim = _cmb_Professione.Text.ToUpper.Trim)), 0, 1)
                    ' passaLavoro compares PROFESSIONE with the combo text, both upper-cased and
                    ' trimmed, so "abc " matches "ABC". With the any-job option it is 1 without
                    ' reading the row.
                    If passaLavoro = 0 Then Continue For

                    'CITTA (se rispetta i criteri altrimenti no Assegnazione gruppo)
                    Dim passaCitta As Integer = If(_rdbCITTA_NF.Checked = False AndAlso (Not (_rdbCITTA_CAP.Checked AndAlso MYROW.Item("CAP").ToString.Trim = _txtCITTA_CAP.Text.Trim)), 0, 1)
                    ' The CAP test is an exact, case-sensitive string match after trimming both
                    ' sides, so "00100" and "100" do not match.
                    If passaCitta = 0 Then Continue For

                    'TIPO DI CLIENTE (se rispetta i criteri altrimenti no Assegnazione gruppo)
                    Dim passaTipologia As Integer = If(_rdbTIPOLOGIA_NF.Checked = False AndAlso (Not (_rdbTIPOLOGIA_Specifica.Checked AndAlso MYROW.Item("TIPOLOGIA").ToString.ToUpper.Trim = _lblTIPOLOGIA.Text.ToUpper.Trim)), 0, 1)
                    ' The type test compares TIPOLOGIA with the name shown in _lblTIPOLOGIA,
                    ' ignoring case, not with IDTipologia; IDTipologia only gates CONTROLLO_DATI.
                    If passaTipologia = 0 Then Continue For

                    'assegna la promozione
                    PROMOZIONI_CLIENTI_INSERT_UPDATE(IDPromozione, IDCLIENTE)
                Next
            End If

            '---reset dei filtri ed update e posizione in fondo
            RESET_FILTRI()
            ' Reload after the writes so the grid shows the new assignments.
            AGGIORNA_DATI()

            ' Clearing the promotion means a second Apply is refused by CONTROLLO_DATI until a
            ' promotion is chosen again.
            IDPromozione = ""
            DENOMINAZIONEPromozione = ""
            _lblPROMOZIONE.Text = ""

            ' SendKeys queues an END key press for whichever control has focus.
            SendKeys.Send("{END}")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    '   Controlla i dati prima dell'applicazione della promozione ai clienti
    ' ********************************************************************************
    Private Function CONTROLLO_DATI() As Boolean
        ' Starts True; only the final Return reads it.
        Dim RITORNO As Boolean = True
        Try
            Const MSGPREFX_S As String = MSGPREFX + "CONTROLLO_DATI : "

            '--promozione selezionata
            If IDPromozione.Trim = "" Then
                Msg.Info("Selezionare una promozione.", True, 0)
                RITORNO = False
                ' Exit Function returns the function's implicit result, which is never assigned
                ' and so is False; that, not RITORNO, is what the caller receives after each
                ' failed check. Checks run in the order promotion, job, CAP, type, so only the
                ' first problem is shown.
                Exit Function
            End If

            '--professione selezionata
            If _rdbLAVORO_SoloPer.Checked AndAlso _cmb_Professione.Text.Trim = "" Then
                Msg.Info("Selezionare una professione valida.", True, 0)
                RITORNO = False
                Exit Function
            End If

            '--CAP inserito
            If _rdbCITTA_CAP.Checked AndAlso _txtCITTA_CAP.Text.Trim = "" Then
                Msg.Info("Inserire un CAP valido.", True, 0)
                RITORNO = False
                Exit Function
            End If

            '--tipologia di cliente inserita
            If _rdbTIPOLOGIA_Specifica.Checked AndAlso IDTipologia.Trim = "" Then
                Msg.Info("Selezionare la tipologia di cliente.", True, 0)
                RITORNO = False
                Exit Function
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        ' Reached with True when every check passed, and also when a check threw, since the
        ' handler above leaves RITORNO unchanged.
        Return RITORNO
    End Function
    ' ********************************************************************************
    '   rimuove tutte le promozioni sui clienti
    ' ********************************************************************************
    Private Sub _btnRimuoviTutte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutte.Click
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_btnRimuoviTutte_Click : "

            'conferma
            If Not Msg.Question("Rimuovere tutte le promozioni associate ai clienti?", True, 0) Then Exit Sub

            ' The delete has no WHERE clause, so every client loses every promotion.
            PROMOZIONI_CLIENTI_RESET()

            '---reset dei filtri ed update e posizione in fondo
            RESET_FILTRI()
            AGGIORNA_DATI()

            IDPromozione = ""
            DENOMINAZIONEPromozione = ""
            _lblPROMOZIONE.Text = ""

            SendKeys.Send("{END}")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Removes all rows from PROMOZIONI_CLIENTI on its own connection. KillConn in Finally runs
    ''' whether Open or the command failed, and errors are reported, not rethrown, so the caller
    ''' goes on to refresh anyway.
    ''' </summary>
    Private Sub PROMOZIONI_CLIENTI_RESET()
        Dim cn As New SqlConnection

        Try
            Const MSGPREFX_S As String = MSGPREFX + "PROMOZIONI_CLIENTI_RESET : "

            Dim sqlstring As String

            cn.ConnectionString = CNS()
            cn.Open()

            '---delete
            sqlstring = "DELETE FROM PROMOZIONI_CLIENTI;"
            ExecCMD(cn, Nothing, sqlstring)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, MSGPREFX, , _VG_errMode))
        Finally
            KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Makes IDPROMOZIONE the only promotion of IDCLIENTE by deleting the client's existing rows
    ''' first and then inserting one. Single quotes are doubled for the SQL string literals. The
    ''' INSERT lists no columns, so its values follow the table's column order, promotion then
    ''' client. Errors are reported here and not rethrown, so a bulk loop moves on to the next
    ''' client.
    ''' </summary>
    Private Sub PROMOZIONI_CLIENTI_INSERT_UPDATE(ByVal IDPROMOZIONE As String, ByVal IDCLIENTE As String)
        Dim cn As New SqlConnection

        Try
            Const MSGPREFX_S As String = MSGPREFX + "PROMOZIONI_CLIENTI_INSERT_UPDATE : "

            Dim sqlstring As String

            ' Or evaluates both sides. A blank id on either side exits before any connection is
            ' opened.
            If IDPROMOZIONE.Trim = "" Or IDCLIENTE.Trim = "" Then Exit Sub

            cn.ConnectionString = CNS()
            cn.Open()

            '---delete
            sqlstring = "DELETE FROM PROMOZIONI_CLIENTI WHERE IDCLIENTE = '" & IDCLIENTE.Replace("'", "''") & "';"
            ExecCMD(cn, Nothing, sqlstring)

            '---insert
            sqlstring = "INSERT INTO PROMOZIONI_CLIENTI VALUES ('" & IDPROMOZIONE.Replace("'", "''") & "','" & IDCLIENTE.Replace("'", "''") & "');"
            ExecCMD(cn, Nothing, sqlstring)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, MSGPREFX, , _VG_errMode))
        Finally
            KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every PROMOZIONI_CLIENTI row for one client, with quotes doubled as in the insert; a
    ''' blank id does nothing.
    ''' </summary>
    Private Sub PROMOZIONI_CLIENTI_DELETE_BYCLIENTE(ByVal IDCLIENTE As String)
        Dim cn As New SqlConnection

        Try
            Const MSGPREFX_S As String = MSGPREFX + "PROMOZIONI_CLIENTI_DELETE_BYCLIENTE : "

            Dim sqlstring As String

            If IDCLIENTE.Trim = "" Then Exit Sub

            cn.ConnectionString = CNS()
            cn.Open()

            '---delete
            sqlstring = "DELETE FROM PROMOZIONI_CLIENTI WHERE IDCLIENTE = '" & IDCLIENTE.Replace("'", "''") & "';"
            ExecCMD(cn, Nothing, sqlstring)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, MSGPREFX, , _VG_errMode))
        Finally
            KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the parameterless stored procedure PROMOZIONI_SELECT_PROMOZIONI_CLIENTI into a new
    ''' table named RESULTS. The table is created before Try, so on any failure the caller still
    ''' gets it, empty or filled as far as the load got.
    ''' </summary>
    Private Function PROMOZIONI_CLIENTI_GET_DT() As DataTable
        Dim RITORNO As DataTable = New DataTable("RESULTS")
        Dim cn As New SqlConnection

        Try
            Const MSGPREFX_S As String = MSGPREFX + "PROMOZIONI_CLIENTI_GET_DT : "


            cn.ConnectionString = CNS()
            cn.Open()

            Dim SP As String = "PROMOZIONI_SELECT_PROMOZIONI_CLIENTI"
            Dim mySqlParameters As SqlParameter() = Nothing

            '--get SP....
            FillDataTableBySPInTransazione(cn, Nothing, SP, mySqlParameters, RITORNO)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, MSGPREFX, , _VG_errMode))
        Finally
            KillConn(cn)
        End Try
        Return RITORNO
    End Function
    ' ********************************************************************************
    '   gestione click sul dgv
    ' ********************************************************************************
    Private Sub _dgvElenco_CellMouseClickDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvElenco.CellMouseDoubleClick, _dgvElenco.CellMouseClick
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_dgvElenco_CellMouseClickDoubleClick : "

            ' RowIndex is -1 for the header row, which has no client.
            If e.RowIndex < 0 Then Exit Sub

            ' Column0 gives the client id; Column7 is used only to see whether the row has a
            ' promotion to remove. Actions are chosen by column position 8 or 9, so reordering the
            ' grid columns changes which action a click runs.
            Dim IDCLIENTEDGV As String = _dgvElenco.Rows(e.RowIndex).Cells("Column0").Value
            Dim IDPROMOZIONEDEL As String = _dgvElenco.Rows(e.RowIndex).Cells("Column7").Value

            Select Case e.ColumnIndex
                ' Mode 201 opens the same search as the bulk promotion pick, since both pass 200
                ' to the search form. Only _ricercaMODE tells _frmRicerca_valoreConfermato to
                ' write the result for the buffered client instead of storing it as the bulk
                ' choice.
                Case 8 '(ASSEGNA)
                    If IDCLIENTEDGV.Trim <> "" Then
                        '--ricerca
                        _bufferIDCLIENTEDGV = IDCLIENTEDGV
                        _bufferRIGAVISUALIZZATADGV = e.RowIndex
                        If IsNothing(_frmRicerca) Then
                            _ricercaMODE = 201
                            _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 200, 2, Nothing, Nothing, False, False)
                            _frmRicerca.ShowDialog(Me)
                        End If
                    End If

                Case 9 '(ELIMINA)
                    ' Removal is offered only for rows that show a promotion. The row index is
                    ' kept so the view can scroll back after AGGIORNA_DATI rebinds the grid.
                    If IDPROMOZIONEDEL.Trim <> "" Then
                        If Msg.Question("Rimuovere la promozione dal cliente?", True, 0) Then
                            PROMOZIONI_CLIENTI_DELETE_BYCLIENTE(IDCLIENTEDGV)
                            Dim RIGAVISUALIZZATA As Integer = e.RowIndex
                            AGGIORNA_DATI()
                            _dgvElenco.FirstDisplayedScrollingRowIndex = RIGAVISUALIZZATA
                        End If
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    '   gestione criteri di applicazione
    '   ETA
    ' ********************************************************************************
    Private Sub _rdbETA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbETA_NF.CheckedChanged, _rdbETA_MaggioreUgualeA.CheckedChanged, _rdbETA_MinoreUgualeA.CheckedChanged, _rdbETA_CompresaTraE.CheckedChanged
        ' Raised by every radio in the age group, including the one being unchecked. It reads the
        ' group's current state, so the outcome depends only on which radio is checked. Only the
        ' labels of the checked option are enabled and filled with defaults (18, or 18 and 90),
        ' and the others are emptied. Disabled labels raise no Click, so the keypad opens only for
        ' active bounds. Re-selecting an option resets its bound to the default.
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_rdbETA_CheckedChanged : "

            With Me
                If ._rdbETA_NF.Checked Then
                    '--di qualsiasi eta
                    _lblETA_MaggioreUgualeA.Text = ""
                    _lblETA_MaggioreUgualeA.BackColor = disableColor
                    _lblETA_MaggioreUgualeA.Enabled = False
                    _lblETA_MinoreUgualeA.Text = ""
                    _lblETA_MinoreUgualeA.BackColor = disableColor
                    _lblETA_MinoreUgualeA.Enabled = False
                    _lblETA_CompresaTra.Text = ""
                    _lblETA_CompresaTra.BackColor = disableColor
                    _lblETA_CompresaTra.Enabled = False
                    _lblETA_E.Text = ""
                    _lblETA_E.BackColor = disableColor
                    _lblETA_E.Enabled = False

                ElseIf ._rdbETA_MaggioreUgualeA.Checked Then
                    '--età maggiore o uguale a
                    _lblETA_MaggioreUgualeA.Text = 18
                    _lblETA_MaggioreUgualeA.BackColor = Color.White
                    _lblETA_MaggioreUgualeA.Enabled = True
                    _lblETA_MinoreUgualeA.Text = ""
                    _lblETA_MinoreUgualeA.BackColor = disableColor
                    _lblETA_MinoreUgualeA.Enabled = False
                    _lblETA_CompresaTra.Text = ""
                    _lblETA_CompresaTra.BackColor = disableColor
                    _lblETA_CompresaTra.Enabled = False
                    _lblETA_E.Text = ""
                    _lblETA_E.BackColor = disableColor
                    _lblETA_E.Enabled = False

                ElseIf ._rdbETA_MinoreUgualeA.Checked Then
                    '--età minore o uguale a
                    _lblETA_MaggioreUgualeA.Text = ""
                    _lblETA_MaggioreUgualeA.BackColor = disableColor
                    _lblETA_MaggioreUgualeA.Enabled = False
                    _lblETA_MinoreUgualeA.Text = 18
                    _lblETA_MinoreUgualeA.BackColor = Color.White
                    _lblETA_MinoreUgualeA.Enabled = True
                    _lblETA_CompresaTra.Text = ""
                    _lblETA_CompresaTra.BackColor = disableColor
                    _lblETA_CompresaTra.Enabled = False
                    _lblETA_E.Text = ""
                    _lblETA_E.BackColor = disableColor
                    _lblETA_E.Enabled = False

                ElseIf ._rdbETA_CompresaTraE.Checked Then
                    '--eta compresa tra.. e......
                    _lblETA_MaggioreUgualeA.Text = ""
                    _lblETA_MaggioreUgualeA.BackColor = disableColor
                    _lblETA_MaggioreUgualeA.Enabled = False
                    _lblETA_MinoreUgualeA.Text = ""
                    _lblETA_MinoreUgualeA.BackColor = disableColor
                    _lblETA_MinoreUgualeA.Enabled = False
                    _lblETA_CompresaTra.Text = 18
                    _lblETA_CompresaTra.BackColor = Color.White
                    _lblETA_CompresaTra.Enabled = True
                    ' Between defaults to 18..90, inclusive in the Apply test.
                    _lblETA_E.Text = 90
                    _lblETA_E.BackColor = Color.White
                    _lblETA_E.Enabled = True

                End If

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ' ********************************************************************************
    '   gestione criteri di applicazione
    '   LAVORO
    ' ********************************************************************************
    Private Sub _rdbLAVORO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbLAVORO_NF.CheckedChanged, _rdbLAVORO_SoloPer.CheckedChanged
        ' Any-job disables the combo and selects its first item. Only-for enables it, and
        ' CONTROLLO_DATI then requires non-blank combo text.
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_rdbLAVORO_CheckedChanged : "

            With Me
                If ._rdbLAVORO_NF.Checked Then
                    '--- a tutte le categorie di lavoro
                    _cmb_Professione.Enabled = False
                    _cmb_Professione.SelectedIndex = 0
                    _cmb_Professione.BackColor = disableColor

                ElseIf ._rdbLAVORO_SoloPer.Checked Then
                    '--solo per la professione selezionata
                    _cmb_Professione.Enabled = True
                    _cmb_Professione.BackColor = Color.White

                End If

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ' ********************************************************************************
    '   gestione criteri di applicazione
    '   CITTA'
    ' ********************************************************************************
    Private Sub _rdbCITTA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbCITTA_NF.CheckedChanged, _rdbCITTA_CAP.CheckedChanged
        ' Any-city empties and disables the CAP box so no earlier CAP stays behind. The CAP option
        ' only enables it and keeps whatever is typed.
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_rdbCITTA_CheckedChanged : "

            With Me
                If ._rdbCITTA_NF.Checked Then
                    '--di qualsiasi provenienza
                    _txtCITTA_CAP.Text = ""
                    _txtCITTA_CAP.Enabled = False

                ElseIf ._rdbCITTA_CAP.Checked Then
                    '--avente codice di avviamento postale (CAP)
                    _txtCITTA_CAP.Enabled = True


                End If

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ' ********************************************************************************
    '   gestione criteri di applicazione
    '   TIPOLOGIA CLIENTE
    ' ********************************************************************************
    Private Sub _rdbTIPOLOGIA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbTIPOLOGIA_NF.CheckedChanged, _rdbTIPOLOGIA_Specifica.CheckedChanged
        ' Both options clear the chosen type. Picking the specific option therefore always needs a
        ' new choice through _lblTIPOLOGIA_Click (mode 130) before CONTROLLO_DATI lets Apply run.
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_rdbTIPOLOGIA_CheckedChanged : "

            With Me
                If ._rdbTIPOLOGIA_NF.Checked Then
                    '--a tutti i tipi di cliente
                    _lblTIPOLOGIA.Text = ""
                    _lblTIPOLOGIA.BackColor = disableColor
                    _lblTIPOLOGIA.Enabled = False
                    IDTipologia = ""
                    DENOMINAZIONETipologia = ""

                ElseIf ._rdbTIPOLOGIA_Specifica.Checked Then
                    '--a tutti quelli di tipo...
                    _lblTIPOLOGIA.Text = ""
                    _lblTIPOLOGIA.BackColor = Color.White
                    _lblTIPOLOGIA.Enabled = True
                    IDTipologia = ""
                    DENOMINAZIONETipologia = ""

                End If

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ' ********************************************************************************
    '   chiama form ricerca generalizzata
    ' ********************************************************************************
    Private Sub _btnRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPROMOZIONE.Click
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_btnRicerca_Click : "

            ' Bound to clicks on _lblPROMOZIONE. Mode 200 makes the returned row the promotion for
            ' the next bulk apply, and the IsNothing guard keeps one search form at a time.
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 200
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 200, 2, Nothing, Nothing, False, False)
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblTIPOLOGIA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblTIPOLOGIA.Click
        Try
            Const MSGPREFX_S As String = MSGPREFX + "_lblTIPOLOGIA_Click : "

            ' Mode 130 opens the search with the arguments 130 and 1. The label is disabled unless
            ' the specific-type option is checked, so this runs only then.
            If IsNothing(_frmRicerca) Then
                'chiamata a ricerca generalizzata 
                _ricercaMODE = 130
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 130, 1, Nothing, Nothing, False, False)
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' One shared search form. _ricercaMODE is set before each ShowDialog and read in
    ''' _frmRicerca_valoreConfermato to decide what the returned row means: 200 is the bulk
    ''' promotion, 201 a single-client assignment, 130 a customer type.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    Private _ricercaMODE As Integer = 0

    ''' <summary>
    ''' Disposes and clears the search form when it closes, so the IsNothing guards in the callers
    ''' let a new one open.
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            'Elimino riferimento alla form 
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try

            ' A DBNull ID or code becomes "" through IIf, and the selection is then ignored,
            ' leaving earlier choices untouched.
            Select Case _ricercaMODE
                Case 200
                    '---ritorno della ricerca promozione-----
                    Dim IDPROMO As String = IIf(IsDBNull(valore.Item("ID")) = True, "", valore.Item("ID"))
                    Dim DENOMINAZIONEPROMO As String = IIf(IsDBNull(valore.Item("DENOMINAZIONE")) = True, "", valore.Item("DENOMINAZIONE"))

                    If IDPROMO.Trim = "" Then Exit Sub

                    IDPromozione = IDPROMO
                    DENOMINAZIONEPromozione = DENOMINAZIONEPROMO

                    _lblPROMOZIONE.Text = DENOMINAZIONEPromozione

                    '--------------------------------------------------------------------

                Case 201
                    '---ritorno della ricerca promozione per assegnazione a clienti singoli----
                    Dim IDPROMO As String = IIf(IsDBNull(valore.Item("ID")) = True, "", valore.Item("ID"))

                    If IDPROMO.Trim = "" Then Exit Sub

                    ' Replaces any promotion of the buffered client with the chosen one, then
                    ' reloads and scrolls back to the saved row.
                    PROMOZIONI_CLIENTI_INSERT_UPDATE(IDPROMO, _bufferIDCLIENTEDGV)

                    AGGIORNA_DATI()
                    _dgvElenco.FirstDisplayedScrollingRowIndex = _bufferRIGAVISUALIZZATADGV


                    '--------------------------------------------------------------------

                Case 130
                    '---ritorno della ricerca tipo di cliente-----
                    Dim IDTIPO As String = IIf(IsDBNull(valore.Item("CODTIPOLOGIACLIENTE")) = True, "", valore.Item("CODTIPOLOGIACLIENTE"))
                    ' The label gets the type name, which is the value compared with TIPOLOGIA
                    ' during Apply; IDTipologia only marks that a choice was made.
                    Dim DENOMINAZIONETIPO As String = IIf(IsDBNull(valore.Item("DENOMINAZIONE")) = True, "", valore.Item("DENOMINAZIONE"))

                    If IDTIPO.Trim = "" Then Exit Sub

                    IDTipologia = IDTIPO
                    DENOMINAZIONETipologia = DENOMINAZIONETIPO

                    _lblTIPOLOGIA.Text = DENOMINAZIONETIPO

                    '--------------------------------------------------------------------

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    'tastierino numerico ETA (maggiore uguale a)
    ' ********************************************************************************
    Private Sub _lblETA_MaggioreUgualeA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblETA_MaggioreUgualeA.Click
        Try
            ' The keypad starts from the label's number, or from 18 when the label is not numeric,
            ' for example when empty. Both buffers are reset before the modal ShowDialog, and the
            ' keypad's confirm and cancel events fill them during it. Afterwards the label is
            ' written unless cancel was raised, so a keypad closed without either event writes
            ' "0".
            Dim bufferPre As Integer = 18
            If IsNumeric(_lblETA_MaggioreUgualeA.Text) Then
                ' IsNumeric guards this implicit String-to-Integer conversion.
                bufferPre = _lblETA_MaggioreUgualeA.Text
            End If

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire l'età...", bufferPre, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                _lblETA_MaggioreUgualeA.Text = _bufferTastierino.ToString
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    'tastierino numerico ETA (minore uguale a)
    ' ********************************************************************************
    Private Sub _lblETA_MinoreUgualeA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblETA_MinoreUgualeA.Click
        Try
            ' Same keypad flow as the at-least label, writing the at-most bound.
            Dim bufferPre As Integer = 18
            If IsNumeric(_lblETA_MinoreUgualeA.Text) Then
                bufferPre = _lblETA_MinoreUgualeA.Text
            End If

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire l'età...", bufferPre, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                _lblETA_MinoreUgualeA.Text = _bufferTastierino.ToString
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    'tastierino numerico ETA (compresa tra)
    ' ********************************************************************************
    Private Sub _lblETA_CompresaTra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblETA_CompresaTra.Click
        Try
            ' Same keypad flow, writing the lower bound of the between range.
            Dim bufferPre As Integer = 18
            If IsNumeric(_lblETA_CompresaTra.Text) Then
                bufferPre = _lblETA_CompresaTra.Text
            End If

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire l'età...", bufferPre, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                _lblETA_CompresaTra.Text = _bufferTastierino.ToString
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ' ********************************************************************************
    'tastierino numerico ETA (e)
    ' ********************************************************************************
    Private Sub _lblETA_E_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblETA_E.Click
        Try
            ' Same keypad flow, writing the upper bound of the between range, whose default from
            ' the radio handler is 90.
            Dim bufferPre As Integer = 18
            If IsNumeric(_lblETA_E.Text) Then
                bufferPre = _lblETA_E.Text
            End If

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire l'età...", bufferPre, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                _lblETA_E.Text = _bufferTastierino.ToString
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '#***############ TASTIERINO NUMERICO
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Filled by RicezioneDaTastierino while a keypad dialog is open, and read by the label click
    ''' handlers after ShowDialog returns. It is reset to 0 before each dialog.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    ''' <summary>
    ''' Set True by ImmissioneAnnullataDaTastierino; while True the label keeps its previous text.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Stores the confirmed value and percent flag; the third argument is not used here.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
            _bufferInPercentuale = inPercentuale

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
End Class
