''' <summary>
''' Shows the history of stored electronic documents in a grid, filtered by a date/time range and a
''' filter code, and lets the user block notifications per row or regenerate the XML of one or
''' several documents. The constructor builds the columns, and Load fills the filter combo and the
''' grid before attaching the refresh handlers. Refresh handlers reload a DataTable from a stored
''' procedure, reset selections through azzeraSelezione and recolor the outcome column through
''' coloraCelle. The service settings decide which columns, filters and buttons exist. _univocoRiga
''' carries the clicked row's key to single-row actions, and _listaDocDaRigenerare holds the rows
''' marked in sequence mode.
''' </summary>
Public Class A214_AdE_Pannello

    Private Const NOMEFORM As String = "A214_AdE_Pannello"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' Scaling helper created at the end of the constructor from the fixed design size and the
    ''' library scaling values, and disposed and set to Nothing in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Offsets from the caller, added to the title height and border width handed to the scaling
    ''' helper; both are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Gate for FormClosing: only _bnEsci_Click sets it to True, so a close from the title bar
    ''' button or Alt+F4 is cancelled until the Exit button is used.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' UNIVOCO key of the row last clicked outside sequence mode, read by bloccaAvvisi,
    ''' listaDocXMLdaRigenerare() and the single-row path of _bnGeneraXML_Click. Empty means no row
    ''' is chosen, and azzeraSelezione empties it on each reset, so a reload discards the choice.
    ''' </summary>
    Private _univocoRiga As String = String.Empty

    ''' <summary>
    ''' Merchant found by rigeneraXML for the document being rebuilt; RigeneraNomeFile reads it, so
    ''' it must be set before a file name is derived. It stays Nothing when no merchant in the
    ''' settings list has the document's code.
    ''' </summary>
    Private _esercente As Esercente = Nothing


    Private Enum filtriVisualizzazioneNoServiceBELNEZA
        <System.ComponentModel.Description("Nessuno")> NN
        <System.ComponentModel.Description("Fatture")> FF
        <System.ComponentModel.Description("Note di Credito")> NC
        <System.ComponentModel.Description("Verso Privati")> PR
        <System.ComponentModel.Description("Verso Pubblica Amm.")> PA
        <System.ComponentModel.Description("Annullati")> AN
        <System.ComponentModel.Description("Non Annullati")> NA
    End Enum

    ''' <summary>
    ''' Filter list for the Service_Exe service type: the seven base filters plus filters on the
    ''' customer notification mail and on the sending state. Members keep implicit values in
    ''' declaration order, and Enum.GetValues lists them in that order, which becomes the combo
    ''' order.
    ''' </summary>
    Private Enum filtriVisualizzazioneServiceTGSPEC
        <System.ComponentModel.Description("Nessuno")> NN
        <System.ComponentModel.Description("Fatture")> FF
        <System.ComponentModel.Description("Note di Credito")> NC
        <System.ComponentModel.Description("Verso Privati")> PR
        <System.ComponentModel.Description("Verso Pubblica Amm.")> PA
        <System.ComponentModel.Description("Annullati")> AN
        <System.ComponentModel.Description("Non Annullati")> NA

        <System.ComponentModel.Description("Inviati Mail Notifica Cliente")> IB
        <System.ComponentModel.Description("Non Inviati Mail Notifica Cliente")> NB

        <System.ComponentModel.Description("Invio a BELNEZACoud in corso")> NK
        <System.ComponentModel.Description("Invio a BELNEZACloud fuori tempo Max")> NP
        <System.ComponentModel.Description("Inviati")> IV
        <System.ComponentModel.Description("Non Inviati")> NI
    End Enum

    ''' <summary>
    ''' Filter list for the Service_Hosting type: the base filters, the sending-state filters and
    ''' the outcome filters of the hosting service, including whether notifications are blocked
    ''' (NQ/NU). As with the other lists, only the selected member's name reaches the query.
    ''' </summary>
    Private Enum filtriVisualizzazioneBELNEZAHosting
        <System.ComponentModel.Description("Nessuno")> NN
        <System.ComponentModel.Description("Fatture")> FF
        <System.ComponentModel.Description("Note di Credito")> NC
        <System.ComponentModel.Description("Verso Privati")> PR
        <System.ComponentModel.Description("Verso Pubblica Amm.")> PA
        <System.ComponentModel.Description("Annullati")> AN
        <System.ComponentModel.Description("Non Annullati")> NA

        <System.ComponentModel.Description("Invio a BELNEZACoud in corso")> NK
        <System.ComponentModel.Description("Invio a BELNEZACloud fuori tempo Max")> NP
        <System.ComponentModel.Description("Inviati")> IV
        <System.ComponentModel.Description("Non Inviati")> NI

        <System.ComponentModel.Description("Inviato a BELNEZACloud")> NH
        <System.ComponentModel.Description("Rifiutato da BELNEZACloud")> NG
        <System.ComponentModel.Description("Fattura Emessa e Consegnata")> NZ
        <System.ComponentModel.Description("Fattura Scartata")> NY
        <System.ComponentModel.Description("Fattura Emessa Non Recapitata")> NJ
        <System.ComponentModel.Description("Vedi Notifiche Bloccate")> NQ
        <System.ComponentModel.Description("Vedi Notifiche Non Bloccate")> NU
    End Enum


#Region "New e Load"
    ''' <summary>
    ''' Builds the grid columns before anything is bound, stores the caller and MDI container, fixes
    ''' size and font, and sets the start date/time pickers. No ValueChanged handlers are attached
    ''' yet, because that happens in Load, so setting the pickers here does not trigger a reload.
    ''' Any exception is reported through Msg.Err, and the form keeps whatever state was reached.
    ''' </summary>
    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional firstTime As Boolean = False)
        Try
            ' La chiamata è richiesta dalla finestra di progettazione.
            InitializeComponent()

            ' Must run before Load binds the DataTable, so the bound data lands in these named
            ' columns through their DataPropertyName.
            formattagrigliaRighe()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Impostazioni iniziali _____________________________________________________________
            With Me
                .Width = 1018
                .Height = 629
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                'se e' un componente esterno lo carica nell'area del contenitore
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(88, 55)
                End If


                'Settaggio del form Child e il Parent del form Padre
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets are forced to 0, so the scaling helper below
                    ' receives only the library's title and border values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If


            End With
            ' ___________________________________________________________________________________

            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo,
             1018, 652)

            CaricaImmagini()
            CaricaTesti()
            '_____________________________________________________________________________

            If Libreria_Impostazioni._VG_errMode = Libreria_Impostazioni.enErrorMode.eM_Release Then
                ' qualcosa se release
            Else
                ' qualcosa se dev
            End If

            '_____________________________________________________________________________

            Dim oggi As Date = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            _dtp_DataDocDALLA.Value = oggi.AddMonths(-1).Date
            _dtp_OraDocDALLA.Value = oggi.AddMonths(-1).Date

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "GestioneFORM"
    Private Sub CaricaImmagini()
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Closing and Form Closed"
    ''' <summary>
    ''' A user close is cancelled unless _bnEsci_Click has set _chiudi first.
    ''' </summary>
    Private Sub A214_AdE_Pannello_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes for other reasons, such as the MDI parent closing or Windows shutting down, are
        ' never cancelled.
        If _chiudi = False AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the scaling helper and then runs Clean_GC; a False result from Clean_GC is turned
    ''' into an exception, so it is reported through Msg.Err like any other close-time failure.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub


    ''' <summary>
    ''' Runs once at load and again from _bnSettaggi_Click after the settings dialog. Order matters:
    ''' the combo is filled and the grid bound before the picker and combo handlers are attached, so
    ''' the initial setup does not fire extra reloads.
    ''' </summary>
    Private Sub A214_AdE_Pannello_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' The hosting button and the notifications-only button are hidden when the service is
            ' disabled or its type is Service_Exe.
            If Not Libreria_Impostazioni._VG_ADE_serviceEnabled OrElse _
            (Libreria_Impostazioni._VG_ADE_serviceEnabled AndAlso Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Exe) Then
                _BnApriHosting.Visible = False
                _bnSoloNotifiche.Visible = False

            End If

            ' Fills the combo with the enum matching the current mode and selects NN, so the first
            ' load runs without a filter.
            segliEnum()

            _dgv_righe.DataSource = listaRighe()
            ' All date/time pickers share one handler, which reloads the full list through
            ' listaRighe.
            AddHandler _dtp_DataDocDALLA.ValueChanged, AddressOf _dtp_DataDocDALLA_ValueChanged
            AddHandler _dtp_OraDocDALLA.ValueChanged, AddressOf _dtp_DataDocDALLA_ValueChanged
            AddHandler _dtp_OraDocDALLA.ValueChanged, AddressOf _dtp_DataDocDALLA_ValueChanged
            AddHandler _dtp_DataDocALLA.ValueChanged, AddressOf _dtp_DataDocDALLA_ValueChanged
            AddHandler _dtp_OraDocALLA.ValueChanged, AddressOf _dtp_DataDocDALLA_ValueChanged
            AddHandler _cmbFiltri.SelectedValueChanged, AddressOf _cmbFiltri_SelectedValueChanged
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Gestione Full Service"
    ''' <summary>
    ''' Reads the history rows for the current range, filter and display options through
    ''' SP_ADE_STORICO_SELECT. On any failure, including a combo with no selected value, the error
    ''' is reported and the cleared table is returned, so callers always receive a DataTable.
    ''' </summary>
    Private Function listaRighe() As DataTable
        Dim dt As New DataTable("T")
        Try

            ' A fresh connection per call, closed by Using; the procedure runs through
            ' FillDataTableBySPInTransazione with Nothing in its transaction argument.
            Using Conn As New SqlClient.SqlConnection(CNS())
                Conn.Open()

                Dim Param(7) As SqlClient.SqlParameter

                ' Seconds are subtracted because the parameters are SmallDateTime, which SQL
                ' Server rounds to the nearest minute: a picker value of 10:15:42 is sent as
                ' 10:15:00 instead of rounding up to 10:16. Date and time come from separate
                ' pickers and travel as four parameters.
                Param(0) = GetPar__IN("@DATADALLA", _dtp_DataDocDALLA.Value.AddSeconds(0 - _dtp_DataDocDALLA.Value.Second), SqlDbType.SmallDateTime)
                Param(1) = GetPar__IN("@ORADALLA", _dtp_OraDocDALLA.Value.AddSeconds(0 - _dtp_OraDocDALLA.Value.Second), SqlDbType.SmallDateTime)
                Param(2) = GetPar__IN("@DATAALLA", _dtp_DataDocALLA.Value.AddSeconds(0 - _dtp_DataDocALLA.Value.Second), SqlDbType.SmallDateTime)
                Param(3) = GetPar__IN("@ORAALLA", _dtp_OraDocALLA.Value.AddSeconds(0 - _dtp_OraDocALLA.Value.Second), SqlDbType.SmallDateTime)

                '-------------------------filtri-------------------------------
                Param(4) = GetPar__IN("@FILTRO", _cmbFiltri.SelectedValue.ToString.ToUpper, SqlDbType.NChar, 2)
                '--------------------------------------------------------------
                Param(5) = GetPar__IN("@SERVICEENABLED", Libreria_Impostazioni._VG_ADE_serviceEnabled, SqlDbType.Bit)   'se ADE Manager è abilitato
                Param(6) = GetPar__IN("@SERVICETYPE", Libreria_Impostazioni._VG_ADE_serviceType, SqlDbType.TinyInt)     'se ADE Manager è abilitato, allora specifico 1 se è service Cloud Locale 2 se è Hosting
                Param(7) = GetPar__IN("@LOADELIMINATI", _chkVisualizzaAncheEliminati.Checked, SqlDbType.Bit)             'passo 1 se voglio visualizzare gli eliminati da BELNEZA; 0 altrimenti

                ' The filter sent is the selected enum member's name upper-cased; for example,
                ' choosing "Note di Credito" sends "NC", which fits the NChar(2) parameter.
                FillDataTableBySPInTransazione(Conn, Nothing, "SP_ADE_STORICO_SELECT", Param, dt)

            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            ' Clear removes any rows already loaded but keeps the columns, so a partial fill never
            ' reaches the grid.
            dt.Clear()
        End Try
        Return dt
    End Function

    Private Function listaRigheSoloNotifiche() As DataTable
        Dim dt As New DataTable("T")
        Try

            Using Conn As New SqlClient.SqlConnection(CNS())
                Conn.Open()

                Dim Param(8) As SqlClient.SqlParameter

                ' Seconds are stripped as in listaRighe, so the SmallDateTime values are not
                ' rounded up to the next minute.
                Param(0) = GetPar__IN("@DATADALLA", _dtp_DataDocDALLA.Value.AddSeconds(0 - _dtp_DataDocDALLA.Value.Second), SqlDbType.SmallDateTime)
                Param(1) = GetPar__IN("@ORADALLA", _dtp_OraDocDALLA.Value.AddSeconds(0 - _dtp_OraDocDALLA.Value.Second), SqlDbType.SmallDateTime)
                Param(2) = GetPar__IN("@DATAALLA", _dtp_DataDocALLA.Value.AddSeconds(0 - _dtp_DataDocALLA.Value.Second), SqlDbType.SmallDateTime)
                Param(3) = GetPar__IN("@ORAALLA", _dtp_OraDocALLA.Value.AddSeconds(0 - _dtp_OraDocALLA.Value.Second), SqlDbType.SmallDateTime)

                Param(4) = GetPar__IN("@ggSdIPrivati", Libreria_Impostazioni._VG_ADE_ggResponseSdIPrivati, SqlDbType.Int)
                Param(5) = GetPar__IN("@ggSdIPA", Libreria_Impostazioni._VG_ADE_ggResponseSdIPA, SqlDbType.Int)

                Param(6) = GetPar__IN("@SERVICEENABLED", Libreria_Impostazioni._VG_ADE_serviceEnabled, SqlDbType.Bit)   'se ADE Manager è abilitato
                Param(7) = GetPar__IN("@SERVICETYPE", Libreria_Impostazioni._VG_ADE_serviceType, SqlDbType.TinyInt)     'se ADE Manager è abilitato, allora specifico 1 se è service Cloud Locale 2 se è Hosting
                Param(8) = GetPar__IN("@LOADELIMINATI", _chkVisualizzaAncheEliminati.Checked, SqlDbType.Bit)                 'passo 1 se voglio visualizzare gli eliminati da BELNEZA; 0 altrimenti

                FillDataTableBySPInTransazione(Conn, Nothing, "SP_ADE_STORICO_SELECT_SOLONOTIFICHE", Param, dt)

            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            dt.Clear()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Picks one of the three filter enums from the service settings and rebinds the combo with NN
    ''' selected. If the service is enabled with a type other than Service_Exe or Service_Hosting,
    ''' no branch runs and the combo keeps its previous contents. Errors are rethrown to the caller,
    ''' whose own handler reports them.
    ''' </summary>
    Private Sub segliEnum()
        Try
            If Not Libreria_Impostazioni._VG_ADE_serviceEnabled Then
                gestioneCombofiltriVisualizzazioneNoServiceBELNEZA(filtriVisualizzazioneNoServiceBELNEZA.NN)
            ElseIf Libreria_Impostazioni._VG_ADE_serviceEnabled AndAlso Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Exe Then
                gestioneCombofiltriVisualizzazioneServiceTGSPEC(filtriVisualizzazioneServiceTGSPEC.NN)
            ElseIf Libreria_Impostazioni._VG_ADE_serviceEnabled AndAlso Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Hosting Then
                gestioneCombofiltriVisualizzazioneBELNEZAHosting(filtriVisualizzazioneBELNEZAHosting.NN)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Maps each enum member to the text from eDocumentoLoader.descrizioneEnumerazione and binds
    ''' the Dictionary through a BindingSource. The bound items are KeyValuePair entries, which is
    ''' why DisplayMember is "Value" and ValueMember is "Key". DataSource is set before
    ''' SelectedValue, because a value can only be selected once the list exists.
    ''' </summary>
    Private Sub gestioneCombofiltriVisualizzazioneServiceTGSPEC(ByVal selectedValue As filtriVisualizzazioneServiceTGSPEC)
        Try
            Dim _dictionaryStato As Dictionary(Of filtriVisualizzazioneServiceTGSPEC, String)
            _dictionaryStato = New Dictionary(Of filtriVisualizzazioneServiceTGSPEC, String)()
            For Each j As filtriVisualizzazioneServiceTGSPEC In [Enum].GetValues(GetType(filtriVisualizzazioneServiceTGSPEC))
                _dictionaryStato.Add(j, eDocumentoLoader.descrizioneEnumerazione(j))
            Next
            With _cmbFiltri
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(_dictionaryStato, Nothing)
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same binding pattern as the Service_Exe version, over the hosting enum; each key appears
    ''' once because enum members are distinct.
    ''' </summary>
    Private Sub gestioneCombofiltriVisualizzazioneBELNEZAHosting(ByVal selectedValue As filtriVisualizzazioneBELNEZAHosting)
        Try
            Dim _dictionaryStato As Dictionary(Of filtriVisualizzazioneBELNEZAHosting, String)
            _dictionaryStato = New Dictionary(Of filtriVisualizzazioneBELNEZAHosting, String)()
            For Each j As filtriVisualizzazioneBELNEZAHosting In [Enum].GetValues(GetType(filtriVisualizzazioneBELNEZAHosting))
                _dictionaryStato.Add(j, eDocumentoLoader.descrizioneEnumerazione(j))
            Next
            With _cmbFiltri
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(_dictionaryStato, Nothing)
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the no-service list. Enum.GetValues returns members ordered by their
    ''' implicit values, so the combo lists them in declaration order, starting with NN.
    ''' </summary>
    Private Sub gestioneCombofiltriVisualizzazioneNoServiceBELNEZA(ByVal selectedValue As filtriVisualizzazioneNoServiceBELNEZA)
        Try
            Dim _dictionaryStato As Dictionary(Of filtriVisualizzazioneNoServiceBELNEZA, String)
            _dictionaryStato = New Dictionary(Of filtriVisualizzazioneNoServiceBELNEZA, String)()
            For Each j As filtriVisualizzazioneNoServiceBELNEZA In [Enum].GetValues(GetType(filtriVisualizzazioneNoServiceBELNEZA))
                _dictionaryStato.Add(j, eDocumentoLoader.descrizioneEnumerazione(j))
            Next
            With _cmbFiltri
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(_dictionaryStato, Nothing)
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Colorazione Griglia"
    ''' <summary>
    ''' One-shot timer: Finally disables it after each tick, so each enabling runs exactly one
    ''' clear-and-recolor pass.
    ''' </summary>
    Private Sub TmrGraph_Tick(sender As Object, e As EventArgs) Handles TmrGraph.Tick
        Try
            'coloro un po' di cursori
            azzeraSelezione()

            coloraCelle()

        Catch ex As Exception
            TmrGraph.Enabled = False
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            TmrGraph.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Resets both selection mechanisms. The single-row key and the grid selection are always
    ''' cleared, and, once sequence mode has been used, the rows marked for regeneration are cleared
    ''' too. Called after reloads and in the Finally of _bnGeneraXML_Click, so a refresh or a
    ''' generation attempt discards pending choices.
    ''' </summary>
    Private Sub azzeraSelezione()
        Try

            _univocoRiga = String.Empty

            _dgv_righe.ClearSelection()

            ' _listaDocDaRigenerare is Nothing until the sequence checkbox is first checked; from
            ' then on it is kept and only emptied here.
            If Not IsNothing(_listaDocDaRigenerare) Then

                ' Undoes the read-only lock set when sequence mode is entered. The BLOCCATO column
                ' exists only when the service is enabled, hence the same check before looking it
                ' up by name.
                If Libreria_Impostazioni._VG_ADE_serviceEnabled Then
                    _dgv_righe.Columns("BLOCCATO").ReadOnly = False
                End If

                ' Marked rows were painted through each row's DefaultCellStyle, so every row is
                ' set back to LightGray before the keys are dropped; with nothing marked, the grid
                ' is left alone.
                If _listaDocDaRigenerare.Count > 0 Then

                    For Each R As DataGridViewRow In _dgv_righe.Rows
                        _dgv_righe.Rows(R.Index).DefaultCellStyle.BackColor = Color.LightGray
                    Next

                    _listaDocDaRigenerare.Clear()

                End If

            End If


        Catch ex As Exception
            TmrGraph.Enabled = False
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the cell its own style object, copied from its current one, and then changes either
    ''' the back color or the font and fore color. With backcolor True the font arguments are
    ''' ignored, which is why coloraCelle passes an empty font name and size 0.
    ''' </summary>
    Private Sub stileCellaGriglia(ByVal griglia As DataGridView, ByVal nRiga As Integer, ByVal ncol As Integer, ByVal carattere As String, ByVal altezza As Single, ByVal bold As FontStyle, ByVal red As Byte, ByVal green As Byte, ByVal blue As Byte, ByVal backcolor As Boolean)
        Try
            griglia(ncol, nRiga).Style = New DataGridViewCellStyle(griglia(ncol, nRiga).Style)
            If backcolor Then
                griglia(ncol, nRiga).Style.BackColor = Color.FromArgb(red, green, blue)
            Else
                griglia(ncol, nRiga).Style.Font = New Font(carattere, altezza, bold)
                griglia(ncol, nRiga).Style.ForeColor = Color.FromArgb(red, green, blue)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Colors the first column by the exact text in ESITO. Column 0 is ESITO because
    ''' formattagrigliaRighe adds it first when the service is enabled, and this method acts only in
    ''' that case. Each listed outcome maps to one RGB value, and the three error outcomes
    ''' (non-conforming XML, transmission error, rejected invoice) share pure red. Any other text
    ''' keeps the grid's default colors, so texts must match the query output character for
    ''' character.
    ''' </summary>
    Private Sub coloraCelle()
        Try
            If Libreria_Impostazioni._VG_ADE_serviceEnabled Then
                For Each R As DataGridViewRow In _dgv_righe.Rows

                    'Fattura Emessa e Consegnata
                    'Inviato a BELNEZACloud
                    'Formato XML non conforme
                    'Errore trasmissione XML
                    'Fattura Scartata
                    'Fattura Emessa Non Recapitata
                    'Invio a BELNEZACloud fuori tempo Max
                    'Invio a BELNEZACoud in corso
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Fattura Emessa e Consegnata" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 0, 153, 0, True)
                    End If
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Inviato a BELNEZACloud" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 170, 227, 238, True)
                    End If
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Formato XML non conforme" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 255, 0, 0, True)
                    End If
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Errore trasmissione XML" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 255, 0, 0, True)
                    End If
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Fattura Scartata" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 255, 0, 0, True)
                    End If
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Fattura Emessa Non Recapitata" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 153, 255, 153, True)
                    End If
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Invio a BELNEZACloud fuori tempo Max" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 255, 153, 51, True)
                    End If
                    If CStr(_dgv_righe("ESITO", R.Index).Value) = "Invio a BELNEZACoud in corso" Then
                        stileCellaGriglia(_dgv_righe, R.Index, 0, "", 0, FontStyle.Regular, 242, 242, 15, True)
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds all grid columns from scratch; Columns.Clear makes a second call after the settings
    ''' dialog replace the columns instead of adding to them. Each DataPropertyName must equal a
    ''' column returned by the history queries, and each Name is what the handlers use for lookups
    ''' such as "UNIVOCO", "ESITO" and "BLOCCATO".
    ''' </summary>
    Private Sub formattagrigliaRighe()
        Try
            With _dgv_righe
                .Columns.Clear()
                ' Rows default to DarkGray; in sequence mode each row's own style overrides this
                ' with LightPink or LightGray.
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With

            'Esito Trasmissione Belneza con note su eventuali errore in modo da customizzare le risposte
            Dim c_esito As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_esito
                .HeaderText = "Esito" & vbNewLine & "(Click per Dettagli)"
                .DataPropertyName = "ESITO"
                .Name = "ESITO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Checkbox bound to BLOCCATO. It is left editable so _dgv_righe_CellContentClick can
            ' toggle notification blocking, and it is made read-only while sequence mode is on.
            Dim cc_BloccaAvviso As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
            With cc_BloccaAvviso
                .Visible = True
                .HeaderText = "Blocca Notifica"
                .DataPropertyName = "BLOCCATO"
                .Name = "BLOCCATO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)
            End With

            Dim c_numero As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_numero
                .Visible = True
                .HeaderText = "Numero Doc. XML"
                .DataPropertyName = "NUMERO"
                .Name = "NUMERO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_dataDoc As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_dataDoc
                .Visible = True
                .HeaderText = "Data Doc. XML"
                .DataPropertyName = "DATA_DOCUMENTO"
                .Name = "DATA_DOCUMENTO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_importototdoc As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_importototdoc
                .Visible = True
                .HeaderText = "Totale Documento €"
                .DataPropertyName = "TOTALE"
                .Name = "TOTALE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_Tipo_Doc As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_Tipo_Doc
                .Visible = True
                .HeaderText = "Tipo Documento"
                .DataPropertyName = "TIPO_DOCUMENTO"
                .Name = "TIPO_DOCUMENTO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_tipoCliente As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_tipoCliente
                .Visible = True
                .HeaderText = "Tipo Cliente"
                .DataPropertyName = "TRASMISSIONE"
                .Name = "TRASMISSIONE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(String)
            End With

            Dim c_cliente As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_cliente
                .Visible = True
                .HeaderText = "Cliente"
                .DataPropertyName = "CLIENTE"
                .Name = "CLIENTE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_esercente As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_esercente
                .Visible = True
                .HeaderText = "Esercente"
                .DataPropertyName = "ESERCENTE"
                .Name = "ESERCENTE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_nomeFile As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_nomeFile
                .Visible = True
                .HeaderText = "Nome File"
                .DataPropertyName = "NOMEFILE"
                .Name = "NOMEFILE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_dataCreazione As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_dataCreazione
                .Visible = True
                .HeaderText = "Data Generazione"
                .DataPropertyName = "DATA_CREAZIONE"
                .Name = "DATA_CREAZIONE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_inviato As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_inviato
                .Visible = True
                .HeaderText = "Inviato da BELNEZACloud"
                .DataPropertyName = "INVIATO"
                .Name = "INVIATO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_tipoinvio As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_tipoinvio
                .HeaderText = "Tipo Invio"
                .DataPropertyName = "TIPO_INVIO"
                .Name = "TIPO_INVIO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_datainviotgs As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_datainviotgs
                .Visible = True
                .HeaderText = "Data Invio Belneza"
                .DataPropertyName = "DATA_INVIO"
                .Name = "DATA_INVIO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_inviatoBCC As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_inviatoBCC
                .Visible = True
                .HeaderText = "Inviata Mail Notifica Cliente"
                .DataPropertyName = "INVIATO_BCC"
                .Name = "INVIATO_BCC"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_eliminatoinBelneza As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_eliminatoinBelneza
                .Visible = True
                .HeaderText = "Eliminato in Belneza"
                .DataPropertyName = "ELIMINAZIONE_MANUALE"
                .Name = "ELIMINAZIONE_MANUALE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim c_datacanc As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_datacanc
                .Visible = True
                .HeaderText = "Data Eliminazione in Belneza"
                .DataPropertyName = "DATA_ELIMINAZIONE"
                .Name = "DATA_ELIMINAZIONE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Hidden key column: every row action reads UNIVOCO from here, so it is added whatever
            ' the settings.
            Dim c_nascosto As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            With c_nascosto
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "UNIVOCO"
                .Name = "UNIVOCO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' Column presence follows the settings. ESITO and BLOCCATO lead only with the service
            ' enabled, the sending columns also need it, and INVIATO_BCC appears only for
            ' Service_Exe. Code that indexes by position, such as coloraCelle with column 0,
            ' depends on this order.
            With _dgv_righe
                If Libreria_Impostazioni._VG_ADE_serviceEnabled Then
                    .Columns.Add(c_esito)
                    .Columns.Add(cc_BloccaAvviso)      'questa colonna pur esistendo in generale deve essere visibile solo in modalita' full service
                End If
                .Columns.Add(c_numero)
                .Columns.Add(c_dataDoc)
                .Columns.Add(c_importototdoc)
                .Columns.Add(c_Tipo_Doc)
                .Columns.Add(c_tipoCliente)
                .Columns.Add(c_cliente)
                .Columns.Add(c_esercente)
                .Columns.Add(c_nomeFile)
                .Columns.Add(c_dataCreazione)
                If Libreria_Impostazioni._VG_ADE_serviceEnabled Then
                    .Columns.Add(c_inviato)
                    .Columns.Add(c_tipoinvio)
                    .Columns.Add(c_datainviotgs)
                End If
                If Libreria_Impostazioni._VG_ADE_serviceEnabled AndAlso Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Exe Then
                    .Columns.Add(c_inviatoBCC)
                End If
                .Columns.Add(c_eliminatoinBelneza)
                .Columns.Add(c_datacanc)
                .Columns.Add(c_nascosto)
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a click on a data row; header clicks (RowIndex -1) are ignored. In sequence mode a
    ''' click toggles the row in _listaDocDaRigenerare and nothing else happens. Otherwise the row's
    ''' UNIVOCO is remembered for the single-row actions, and in hosting mode a click on ESITO opens
    ''' the outcome detail dialog for that row.
    ''' </summary>
    Private Sub _dgv_righe_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_righe.CellMouseUp
        If e.RowIndex = -1 Then Exit Sub
        Dim dgv As DataGridView = Nothing
        Try

            dgv = New DataGridView
            dgv = DirectCast(sender, DataGridView)

            Select Case dgv.Name
                Case "_dgv_righe"

                    'viene aperto il dettaglio di invio con l'eventuale riproposizione del metodo sceglto in origine
                    If _chkRigeneraSequenza.Checked Then
                        'occorre controllare che il Documento da rigenerare non sia stato eliminato
                        If CStr(dgv("ELIMINAZIONE_MANUALE", dgv.CurrentCell.RowIndex).Value).ToUpper = "NO" Then
                            Dim univoco As String = dgv("UNIVOCO", dgv.CurrentCell.RowIndex).Value

                            ' The row gets its own style copy before the color changes, so only
                            ' this row is repainted.
                            dgv.Rows(dgv.CurrentCell.RowIndex).DefaultCellStyle = New DataGridViewCellStyle(dgv.Rows(dgv.CurrentCell.RowIndex).DefaultCellStyle)
                            ' Three-state toggle per key. The first click adds the key as False
                            ' and paints the row LightPink, a second click sets True and
                            ' LightGray, and a third sets False and LightPink again. False means
                            ' selected, which is what _bnGeneraXML_Click looks for.
                            If _listaDocDaRigenerare.ContainsKey(univoco) AndAlso _listaDocDaRigenerare(univoco) = False Then

                                dgv.Rows(dgv.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.LightGray
                                _listaDocDaRigenerare(univoco) = True


                            ElseIf _listaDocDaRigenerare.ContainsKey(univoco) AndAlso _listaDocDaRigenerare(univoco) = True Then
                                dgv.Rows(dgv.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.LightPink
                                _listaDocDaRigenerare(univoco) = False

                            Else
                                dgv.Rows(dgv.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.LightPink
                                _listaDocDaRigenerare.Add(univoco, False)

                            End If
                        Else
                            Msg.Info("Il documento è stato eliminato, non è possibile rigenerarlo.")
                            Exit Sub
                        End If

                        Exit Sub
                    End If

                    If dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnBloccaAvviso" Then Exit Select       'serve solo per bloccare gli avvisi

                    ' Remembered before the service check, so with the service disabled a click
                    ' still picks the row for single-row regeneration.
                    _univocoRiga = dgv("UNIVOCO", dgv.CurrentCell.RowIndex).Value

                    If Not Libreria_Impostazioni._VG_ADE_serviceEnabled Then
                        Exit Sub
                    End If

                    'verifica a quale colonna appartiene la cella cliccata
                    If e.ColumnIndex = dgv.Columns("ESITO").Index Then

                        If Libreria_Impostazioni._VG_ADE_serviceEnabled AndAlso Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Hosting Then
                            ' The detail dialog receives the row key, is shown modally, and is
                            ' disposed by Using.
                            Using _esito As New A215_AdE_Esito_Invii(Me, Nothing, 0, 0, _univocoRiga)
                                _esito.ShowDialog()
                            End Using

                        Else
                            Msg.Info("Funzionalità abilitata solo con Servizio Cloud BELNEZA attivo in modalità Hosting")
                            Exit Sub
                        End If

                    End If
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Header clicks can re-sort the rows, so current selections are dropped and the ESITO colors
    ''' are applied again.
    ''' </summary>
    Private Sub _dgv_righe_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_righe.ColumnHeaderMouseClick
        Try
            azzeraSelezione()
            coloraCelle()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles notification blocking when the BLOCCATO checkbox is clicked, outside sequence mode
    ''' only. The cell value is read before the edit is committed, so it still holds the old state
    ''' and Not gives the new one: an unchecked row (False) sends True. _univocoRiga is set first
    ''' because bloccaAvvisi reads it, and EndEdit then commits the checkbox.
    ''' </summary>
    Private Sub _dgv_righe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgv_righe.CellContentClick
        Try
            If _chkRigeneraSequenza.Checked Then
                Exit Sub
            End If

            Select Case _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
                Case "BLOCCATO"
                    _univocoRiga = _dgv_righe("UNIVOCO", _dgv_righe.CurrentCell.RowIndex).Value
                    bloccaAvvisi(Not CBool(_dgv_righe("BLOCCATO", _dgv_righe.CurrentCell.RowIndex).Value))
                    _dgv_righe.EndEdit()
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub bloccaAvvisi(stato As Boolean)
        Try
            Dim Param(2) As SqlClient.SqlParameter
            Using Conn As New SqlClient.SqlConnection(CNS())
                Conn.Open()

                Param(0) = GetPar__IN("@univoco", _univocoRiga, SqlDbType.NChar, 16)
                Param(1) = GetPar__IN("@blocca", stato, SqlDbType.Bit)

                Param(2) = GetPar_OUT("@esito", 0, SqlDbType.TinyInt)

                EseguiSPInTransazione(Conn, Nothing, "SP_ADE_STORICO_UPDATE_BLOCCO_AVVISI", Param)

            End Using

            ' The output parameter can be read after the connection is closed, because EseguiSPInTransazione has
            ' already run the procedure.
            If CByte(Param(2).Value) = 0 Then Throw New Exception("Errore nel blocco della riga")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Switches between the full list and the notifications-only list, using the button text as the
    ''' state, so the two literal texts here must match what the button shows. The combo's Enabled
    ''' flag records which view is on: disabled means notifications, and other handlers check it to
    ''' choose the query.
    ''' </summary>
    Private Sub _bnSoloNotifiche_Click(sender As Object, e As EventArgs) Handles _bnSoloNotifiche.Click
        Try
            azzeraSelezione()
            If _bnSoloNotifiche.Text = "Vedi solo Documenti non Consegnati" Then
                _bnSoloNotifiche.Text = "Vedi tutti i documenti"

                _cmbFiltri.Enabled = False

                ' The filter is reset to NN on entering the notifications view, so returning to
                ' the full list starts unfiltered.
                segliEnum()

                _dgv_righe.DataSource = listaRigheSoloNotifiche()
                _dgv_righe.ClearSelection()
                coloraCelle()
            Else
                _bnSoloNotifiche.Text = "Vedi solo Documenti non Consegnati"
                _cmbFiltri.Enabled = True
                _dgv_righe.DataSource = listaRighe()
                _dgv_righe.ClearSelection()
                coloraCelle()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the configured hosting address through the shell, which hands it to the program
    ''' registered for it, such as a browser for a web URL. A blank or whitespace-only setting only
    ''' shows a message.
    ''' </summary>
    Private Sub _BnApriHosting_Click(sender As Object, e As EventArgs) Handles _BnApriHosting.Click
        Try

            If Libreria_Impostazioni._VG_ADE_linkHosting.Trim = String.Empty Then
                Msg.Info("Settare nelle impostazioni l'indirizzo web dell'Hosting")
                Exit Sub
            End If

            Dim indirizzoHosting As String = Libreria_Impostazioni._VG_ADE_linkHosting

            System.Diagnostics.Process.Start(indirizzoHosting)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The settings dialog may change the service mode. Afterwards the columns are rebuilt, and the
    ''' Load handler runs again to redo button visibility, the filter combo and the data, before the
    ''' outcome column is recolored.
    ''' </summary>
    Private Sub _bnSettaggi_Click(sender As Object, e As EventArgs) Handles _bnSettaggi.Click

        Try
            Using _setaggi As New A216_Ade_Impostazioni(Me, Nothing, 0, 0)
                _setaggi.ShowDialog()
            End Using

            formattagrigliaRighe()

            A214_AdE_Pannello_Load(Nothing, Nothing)

            coloraCelle()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "bottoni"

    ''' <summary>
    ''' Setting _chiudi before Close is what lets A214_AdE_Pannello_FormClosing accept this close.
    ''' </summary>
    Private Sub _bnEsci_Click(sender As Object, e As EventArgs) Handles _bnEsci.Click
        Try
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Griglie con Date"
    ''' <summary>
    ''' Shared by all date/time pickers; Select Case True with Case True always runs its block. The
    ''' grid is reloaded first and reset after, so azzeraSelezione drops any selection made on the
    ''' new data, along with pending sequence marks.
    ''' </summary>
    Private Sub _dtp_DataDocDALLA_ValueChanged(sender As Object, e As EventArgs)
        Try
            Select Case True
                Case True
                    _dgv_righe.DataSource = listaRighe()
                    azzeraSelezione()
                    coloraCelle()
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' A new filter value reloads the full list. This handler is attached only after the combo's
    ''' first binding in Load.
    ''' </summary>
    Private Sub _cmbFiltri_SelectedValueChanged(sender As Object, e As EventArgs)
        Try


            _dgv_righe.DataSource = listaRighe()
            azzeraSelezione()
            coloraCelle()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rows marked in sequence mode, keyed by UNIVOCO. False means selected for regeneration (pink)
    ''' and True means deselected (gray). Nothing until the sequence checkbox is first checked.
    ''' </summary>
    Private _listaDocDaRigenerare As Dictionary(Of String, Boolean)

    Private Sub _chkRigeneraSequenza_CheckedChanged(sender As Object, e As EventArgs) Handles _chkRigeneraSequenza.CheckedChanged
        Try
            ' A new dictionary each time sequence mode is entered, so it always starts with
            ' nothing chosen.
            If CType(sender, CheckBox).Checked Then
                _listaDocDaRigenerare = New Dictionary(Of String, Boolean)

                If Libreria_Impostazioni._VG_ADE_serviceEnabled Then
                    ' BLOCCATO becomes read-only so clicks in sequence mode cannot toggle
                    ' blocking; azzeraSelezione unlocks it.
                    _dgv_righe.Columns("BLOCCATO").ReadOnly = True
                End If

                Msg.Info("Selezionare la lista dei documenti da rigenerare.")
            Else
                ' Leaving sequence mode clears the marked rows and restores their color.
                azzeraSelezione()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    Private Sub _chkVisualizzaAncheEliminati_CheckedChanged(sender As Object, e As EventArgs) Handles _chkVisualizzaAncheEliminati.CheckedChanged
        Try

            If Not _cmbFiltri.Enabled Then
                segliEnum()
                _dgv_righe.DataSource = listaRigheSoloNotifiche()
            Else
                _dgv_righe.DataSource = listaRighe()
            End If

            _dgv_righe.ClearSelection()
            azzeraSelezione()
            coloraCelle()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Regenerates XML either for all rows marked in sequence mode or for the single row in
    ''' _univocoRiga; each document goes through rigeneraXML, and the first failure stops the
    ''' action. Afterwards the active view is reloaded. The Finally always calls azzeraSelezione, so
    ''' marks and the chosen row are dropped after every attempt, even a cancelled one.
    ''' </summary>
    Private Sub _bnGeneraXML_Click(sender As Object, e As EventArgs) Handles _bnGeneraXML.Click
        Try
            Dim azzeraInvii As Boolean = False

            If _chkRigeneraSequenza.Checked Then
                ' ContainsValue(False) checks that at least one row is still selected; rows
                ' toggled back to True do not count.
                If Not _listaDocDaRigenerare.ContainsValue(False) Then     'searco in questo caso gli univoci con false
                    Msg.Info("Selezionare almeno un documento da Rigenerare")
                    Exit Sub
                End If

                ' Checked before any question, so nothing is asked until a folder is set.
                If FE_pathDocumento.Text.Trim = String.Empty Then
                    Msg.Info("Selezionare una cartella di salvataggio del file XML.")
                    Exit Sub
                End If

                If _listaDocDaRigenerare.ContainsValue(False) Then
                    If Msg.Question("Verranno rigenerati i documenti delle righe selezionate, sovrascrivendo eventuali file XML già presenti,CONTINUARE?") Then
                        ' Only in hosting mode is the user asked whether to reset the sending
                        ' state for resending; otherwise azzeraInvii stays False.
                        If Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Hosting Then
                            azzeraInvii = Msg.Question("Preparare i documenti per il reinvio con il Servizio BELNEZACloud?")
                        End If

                        ' For each selected key the document info is read again by UNIVOCO, and
                        ' every returned row is regenerated. A failure leaves the sub without
                        ' reloading, and documents processed before it stay rewritten.
                        For Each item In _listaDocDaRigenerare
                            If item.Value Then Continue For     'solo i documenti selezionati (false)

                            For Each k As DataRow In listaDocXMLdaRigenerare(item.Key).Rows
                                If Not rigeneraXML(k("CODCLIENTE"), k("CODESERCENTE"), k("PROGRESSIVO_INVIO"), k("DOC_XML"), k("UNIVOCO"), azzeraInvii, k("NOMEFILE")) Then
                                    Exit Sub
                                End If
                            Next
                        Next

                        Msg.Info("File Rigenerati con successo")
                    End If
                End If

                ' Reloads whichever view is active, chosen the same way as in
                ' _chkVisualizzaAncheEliminati_CheckedChanged.
                If Not _cmbFiltri.Enabled Then
                    segliEnum()
                    _dgv_righe.DataSource = listaRigheSoloNotifiche()
                Else
                    _dgv_righe.DataSource = listaRighe()
                End If

                _dgv_righe.ClearSelection()
                azzeraSelezione()
                coloraCelle()

                Exit Sub
            End If


            '-------------Rigenerazione di una SOLA Riga da parte dell'utente---------------------------------------------------------
            If _univocoRiga.Trim = String.Empty Then
                ' Reached when no row was clicked since the last reset, because azzeraSelezione
                ' empties _univocoRiga.
                Msg.Info("Selezionare un documento da Rigenerare")
                Exit Sub
            End If

            If FE_pathDocumento.Text.Trim = String.Empty Then
                Msg.Info("Selezionare una cartella di salvataggio del file XML.")
                Exit Sub
            End If

            If Not Msg.Question("Si desidera Rigenerare di nuovo il File XML per il documento?") Then Exit Sub


            ' Rows for _univocoRiga are read by the parameterless overload. For each row, a
            ' deleted document stops the whole action; then, in hosting mode, the user chooses
            ' whether to reset sending, confirms the overwrite, and the XML is rebuilt.
            For Each k As DataRow In listaDocXMLdaRigenerare().Rows

                If k("ELIMINAZIONE_MANUALE") Then
                    Msg.Info("Il Documento selezionato è stato eliminato, impossibile modificarlo.")
                    Exit Sub
                End If

                If Not _chkRigeneraSequenza.Checked Then
                    If Libreria_Impostazioni._VG_ADE_serviceType = Libreria_Impostazioni.enumServiceTypeADE.Service_Hosting Then
                        azzeraInvii = Msg.Question("Preparare il documento per il reinvio con il Servizio BELNEZACloud?")
                    End If
                End If

                'Allora rigenero il documento XML e lo risalvo sul Db.
                If Not Msg.Question("Verrà rigenerato il documento selezionato, sovrascrivendo eventuali file XML già presenti,CONTINUARE?") Then Exit Sub

                If Not rigeneraXML(k("CODCLIENTE"), CStr(k("CODESERCENTE")), CStr(k("PROGRESSIVO_INVIO")), CStr(k("DOC_XML")), CStr(k("UNIVOCO")), azzeraInvii, CStr(k("NOMEFILE"))) Then Exit Sub

            Next


            Msg.Info("File Rigenerato con successo")

            If Not _cmbFiltri.Enabled Then
                segliEnum()
                _dgv_righe.DataSource = listaRigheSoloNotifiche()
            Else
                _dgv_righe.DataSource = listaRighe()
            End If

            _dgv_righe.ClearSelection()
            azzeraSelezione()
            coloraCelle()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            azzeraSelezione()
        End Try
    End Sub

    ''' <summary>
    ''' The save folder is picked by clicking the text box. Cancelling the dialog keeps the previous
    ''' path, and an error empties it.
    ''' </summary>
    Private Sub FE_pathDocumento_MouseClick(sender As Object, e As MouseEventArgs) Handles FE_pathDocumento.MouseClick
        Try
            If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                FE_pathDocumento.Text = FolderBrowserDialog.SelectedPath
            End If

        Catch ex As Exception
            FE_pathDocumento.Text = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the data needed to rebuild the XML of the row in _univocoRiga through
    ''' SP_ADE_SELECT_INFO_FILE_BY_UNIVOCO. After reporting an error it returns an empty table, and
    ''' the caller's loop then does nothing.
    ''' </summary>
    Private Function listaDocXMLdaRigenerare() As DataTable
        Dim dt As New DataTable("T")
        Try
            Dim Param(0) As SqlClient.SqlParameter

            Using Conn As New SqlClient.SqlConnection(CNS())
                Conn.Open()

                Param(0) = GetPar__IN("@univoco", _univocoRiga, SqlDbType.NChar, 16)

                FillDataTableBySPInTransazione(Conn, Nothing, "SP_ADE_SELECT_INFO_FILE_BY_UNIVOCO", Param, dt)

            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            dt.Clear()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Same query for an explicit key, used by the sequence path, where keys come from
    ''' _listaDocDaRigenerare rather than _univocoRiga.
    ''' </summary>
    Private Function listaDocXMLdaRigenerare(ByVal univoco As String) As DataTable
        Dim dt As New DataTable("T")
        Try
            Dim Param(0) As SqlClient.SqlParameter

            Using Conn As New SqlClient.SqlConnection(CNS())
                Conn.Open()

                Param(0) = GetPar__IN("@univoco", univoco, SqlDbType.NChar, 16)

                FillDataTableBySPInTransazione(Conn, Nothing, "SP_ADE_SELECT_INFO_FILE_BY_UNIVOCO", Param, dt)

            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            dt.Clear()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Client loaded by rigeneraXML and set as the document's recipient; its recipient code also
    ''' decides the transmission format.
    ''' </summary>
    Private _cliente As _Strutture.Cliente = Nothing

    ''' <summary>
    ''' Rebuilds one stored document with current client and merchant data. It loads the client,
    ''' finds the merchant, deserializes the stored XML, replaces sender and recipient and
    ''' regenerates the header. It then saves the document back under a regenerated file name and
    ''' optionally writes the file to the chosen folder. It returns False after reporting the first
    ''' failing step, and True only when all steps succeed.
    ''' </summary>
    Private Function rigeneraXML(ByVal codCliente As String, ByVal codEsercente As String, ByVal progInvio As String, ByVal docXML As String, ByVal univoco As String, ByVal azzeraInvii As Boolean, ByVal nomefile As String) As Boolean
        Try
            _cliente = getfullclientebycode(codCliente)

            'occorre identificare l' Cedente Cessionario
            _esercente = Nothing
            For Each E In Libreria_Impostazioni._VG_Esercenti_LISTA
                If E._codice = codEsercente.Trim Then
                    _esercente = E
                    Exit For
                End If
            Next

            'ricreo l'oggetto eDocumento
            Using _eDoc As New eDocumento(True, progInvio)
                With _eDoc
                    If Not .rigeneraFlussoXmlFromDb(docXML) Then
                        Msg.Err("Errore nella deserializzazione del flusso, Contattare assisitenza.", True)
                        Return False
                    End If

                    ' Sender, recipient and format are replaced only when deserialization produced
                    ' a document body; the save below runs in either case.
                    If Not IsNothing(._eDoc_) Then

                        'modifico dati in base agli ultimi aggiornamenti nei settaggi

                        ._Cedente_ = _esercente
                        ._Cessionario_ = _cliente
                        ' A recipient code of exactly 6 characters selects "B2G" and any other
                        ' length selects "B2B"; for example, a 7-character code gives "B2B".
                        ._formatoTrasmissione_ = IIf(_cliente.ADE_CodiceDestinatario.Length = 6, "B2G", "B2B")


                        Dim esito As String = String.Empty
                        ' A False result that carries a message is raised, so the catch reports
                        ' that message. A False result without one gets a generic report here.
                        If Not .generaIntestazione(esito) Then
                            If esito <> String.Empty Then
                                Throw New Exception(esito)
                            Else
                                Msg.Err(GestioneErrori.TraceErr(New Exception("Errore nel tentativo di modifica dei dati nel flusso XML, Contattare Assistenza"), Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
                                Return False
                            End If
                        End If
                    End If


                    ' RigeneraNomeFile is computed here and again for the file path below; both
                    ' calls give the same name because _esercente does not change in between.
                    If Not .AgiornaXmlOnDb(docXML, univoco, azzeraInvii, Libreria_Impostazioni._VG_ADE_serviceType, RigeneraNomeFile(nomefile)) Then
                        Msg.Err(GestioneErrori.TraceErr(New Exception("Errore nel tentativo di risalvataggio Documento Elettronico, Contattare Assistenza"), Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
                        Return False
                    End If

                    ' The physical file is written only when the setting asks for it, to the
                    ' FE_pathDocumento folder joined with a backslash.
                    If Libreria_Impostazioni._VG_ADE_generaFisicamenteFileXML Then
                        If Not eDocumento.generaFileXml(docXML, FE_pathDocumento.Text & "\" & RigeneraNomeFile(nomefile)) Then
                            Msg.Err(GestioneErrori.TraceErr(New Exception("Errore generazione file Xml per il Documento, Contattare Assistenza"), Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
                            Return False
                        End If
                    End If

                End With
            End Using

            Return True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Loads a full client record by code through SP_SELECT_FULL_CLIENTE_FROM_CODICE. It starts
    ''' from a new empty Cliente, so an unknown code returns that empty object, and with several
    ''' rows the last one wins. City, postal code, province and payment type come from the lookups
    ''' below, each opening its own connection while this reader is open. On any error the object
    ''' filled so far is returned after reporting, and KillConn runs in every case.
    ''' </summary>
    Private Function getfullclientebycode(code As String) As _Strutture.Cliente
        getfullclientebycode = New _Strutture.Cliente

        Dim sqlConn As SqlClient.SqlConnection = Nothing
        Try

            If IsNothing(sqlConn) Then
                sqlConn = New SqlClient.SqlConnection
            End If

            sqlConn.ConnectionString = GestioneDB.CNS()
            sqlConn.Open()

            Dim cmd As SqlClient.SqlCommand = sqlConn.CreateCommand()
            With cmd
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            Dim ris As SqlClient.SqlDataReader = cmd.ExecuteReader()

            ' The function's own name serves as the result variable, so each assignment fills the
            ' object the caller receives.
            While ris.Read()
                getfullclientebycode.codice = code
                getfullclientebycode.denominazione = ris("DENOMINAZIONE").trim
                getfullclientebycode.cognome = ris("COGNOME").trim
                getfullclientebycode.nome = ris("NOME").trim
                getfullclientebycode.nomebreve = ris("NOMEBREVE")
                getfullclientebycode.cellulare = ris("NUMEROCELLULARE")
                getfullclientebycode.codfisc = ris("CODICEFISCALE")
                getfullclientebycode.fax = ris("FAX")
                getfullclientebycode.mail = ris("INDIRIZZOMAIL")
                getfullclientebycode.nomecomune = GetComuneByCode(ris("CODICECOMUNE"))
                ' As used here, tipo 2 yields the postal code and tipo 1 the province.
                getfullclientebycode.cap = GetComune_Dati_ByCode(ris("CODICECOMUNE"), 2)
                getfullclientebycode.prov = GetComune_Dati_ByCode(ris("CODICECOMUNE"), 1)
                getfullclientebycode.piva = ris("PIVA")
                getfullclientebycode.telefono = ris("TELEFONO")
                getfullclientebycode.TipologiaPagamento = GetTipologiaPagamentoByCode(ris("CODICEPAGAMENTO"))
                getfullclientebycode.via = ris("VIA")
                getfullclientebycode.IBAN = ris("IBAN")
                getfullclientebycode.IBANDESC = ris("IBANDESC")
                getfullclientebycode.web = ris("WEB")
                getfullclientebycode.Sconto = ris("SCONTO")
                getfullclientebycode.Maggiorazione = ris("MAGGIORAZIONE")
                getfullclientebycode.AliqSconto = ris("ALIQSCONTO")
                getfullclientebycode.AliqMaggiorazione = ris("ALIQMAGGIORAZIONE")
                getfullclientebycode.tipologiacliente = ris("TIPOLOGIECLIENTI")
                getfullclientebycode.inordine = ris("INORDINE")
                getfullclientebycode.nonInAutomatico = ris("NONINAUTOMATICO")
                getfullclientebycode.note = ris("NOTE")
                getfullclientebycode.dataDiNascita = ris("DATADINASCITA")
                getfullclientebycode.sessoM = ris("SESSOM")
                getfullclientebycode.professione = ris("PROFESSIONE")
                getfullclientebycode.codiceComune = ris("CODICECOMUNE")
                getfullclientebycode.consentiVariazioneSuEsenti = ris("VARIAZIONESUESENTI")
                getfullclientebycode.ADE_PersonaFisica = CBool(ris("PERSONAFISICA"))
                getfullclientebycode.ADE_SoggettoNonObbligatoFE = CBool(ris("SOGGETTONONOBBLIGATOFE"))
                getfullclientebycode.ADE_PaeseAssegnante = CStr(ris("PAESEASSEGNANTE"))
                getfullclientebycode.ADE_NumeroCivico = CStr(ris("NUMEROCIVICO"))
                getfullclientebycode.ADE_Nazione = CStr(ris("NAZIONE"))
                getfullclientebycode.ADE_CodiceDestinatario = CStr(ris("CODICEDESTINATARIO"))
                ' Condition and mode codes are stored as text and converted with Enum.Parse, which
                ' accepts a member name or a numeric string; any other text throws and ends the
                ' load in the catch.
                getfullclientebycode.ADE_CodeCondizionePagamento = CType([Enum].Parse(GetType(Retail.AdE.CondizioniPagamentoType), CType(ris("CODICECONDIZIONEPAGAMENTO"), String)), Retail.AdE.CondizioniPagamentoType)
                getfullclientebycode.ADE_CodeModalitaPagamento = CType([Enum].Parse(GetType(Retail.AdE.ModalitaPagamentoType), CType(ris("CODICEMODALITAPAGAMENTO"), String)), Retail.AdE.ModalitaPagamentoType)
                getfullclientebycode.ADE_SpecificaStabileOrganizzazione = CBool(ris("SPECIFICASTABILEORGANIZZAZIONE"))
                getfullclientebycode.ADE_STAORG_Via = CStr(ris("STAORG_VIA"))
                getfullclientebycode.ADE_STAORG_NumeroCivico = CStr(ris("STAORG_NUMEROCIVICO"))
                getfullclientebycode.ADE_STAORG_NomeComune = CStr(ris("STAORG_NOMECOMUNE"))
                getfullclientebycode.ADE_STAORG_CAP = CStr(ris("STAORG_CAP"))
                getfullclientebycode.ADE_STAORG_Provincia = CStr(ris("STAORG_PROVINCIA"))
                getfullclientebycode.ADE_STAORG_Nazione = CStr(ris("STAORG_NAZIONE"))
                getfullclientebycode.ADE_SpecificaRappresentanteFiscale = CBool(ris("SPECIFICARAPPRESENTANTEFISCALE"))
                getfullclientebycode.ADE_RAPFIS_Denominazione = CStr(ris("RAPFIS_DENOMINAZIONE"))
                getfullclientebycode.ADE_RAPFIS_Cognome = CStr(ris("RAPFIS_COGNOME"))
                getfullclientebycode.ADE_RAPFIS_Nome = CStr(ris("RAPFIS_NOME"))
                getfullclientebycode.ADE_RAPFIS_IdCodice = CStr(ris("RAPFIS_IDCODICE"))
                getfullclientebycode.ADE_RAPFIS_Nazione = CStr(ris("RAPFIS_NAZIONE"))
                getfullclientebycode.ADE_ASSOCIAZIONE = CBool(ris("ASSOCIAZIONE"))
            End While

            ris.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            KillConn(sqlConn)
        End Try

    End Function

    Private Function GetComuneByCode(ByVal code As String) As String

        Dim sqlconn As SqlClient.SqlConnection = Nothing
        If IsNothing(sqlconn) Then
            sqlconn = New SqlClient.SqlConnection
        End If
        sqlconn.ConnectionString = GestioneDB.CNS()
        sqlconn.Open()

        Dim sqlCmd As SqlClient.SqlCommand = sqlconn.CreateCommand


        Dim sqlParm As New SqlClient.SqlParameter
        Try


            With sqlCmd
                .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"    'nome SP
                .CommandType = CommandType.StoredProcedure                  'tipo comando
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))  'parametro di input
                With sqlParm
                    .Direction = ParameterDirection.Output  'passaggio di variabile calcolata dalla SP
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 50
                    .Value = ""
                End With
                .Parameters.Add(sqlParm)
                sqlCmd.ExecuteNonQuery()

                KillConn(sqlconn)
            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return (sqlParm.Value)
    End Function

    Private Function GetComune_Dati_ByCode(ByVal code As String, ByVal tipo As Integer) As String

        Dim sqlconn As SqlClient.SqlConnection = Nothing
        If IsNothing(sqlconn) Then
            sqlconn = New SqlClient.SqlConnection
        End If
        sqlconn.ConnectionString = GestioneDB.CNS()
        sqlconn.Open()

        Dim sqlCmd As SqlClient.SqlCommand = sqlconn.CreateCommand


        Dim sqlParm As New SqlClient.SqlParameter
        Try


            With sqlCmd
                .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"    'nome SP
                .CommandType = CommandType.StoredProcedure                  'tipo comando
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))  'parametro di input
                .Parameters.Add(New SqlClient.SqlParameter("@tipo", tipo))  'parametro di input
                With sqlParm
                    .Direction = ParameterDirection.Output  'passaggio di variabile calcolata dalla SP
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 5
                    .Value = ""
                End With
                .Parameters.Add(sqlParm)
                sqlCmd.ExecuteNonQuery()

                KillConn(sqlconn)
            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return (sqlParm.Value)
    End Function

    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String

        Dim sqlconn As SqlClient.SqlConnection = Nothing
        If IsNothing(sqlconn) Then
            sqlconn = New SqlClient.SqlConnection
        End If
        sqlconn.ConnectionString = GestioneDB.CNS()
        sqlconn.Open()

        Dim sqlCmd As SqlClient.SqlCommand = sqlconn.CreateCommand


        Dim sqlParm As New SqlClient.SqlParameter
        Try


            With sqlCmd
                .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"    'nome SP
                .CommandType = CommandType.StoredProcedure                  'tipo comando
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))  'parametro di input
                With sqlParm
                    .Direction = ParameterDirection.Output  'passaggio di variabile calcolata dalla SP
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 50
                    .Value = ""
                End With
                .Parameters.Add(sqlParm)
            End With

            sqlCmd.ExecuteNonQuery()
            KillConn(sqlconn)
        Catch ex As Exception
            Throw ex
        End Try

        Return (sqlParm.Value)
    End Function

    ''' <summary>
    ''' Builds the new file name from _esercente._DA_paeseAssegnante and _esercente._DA_codice, an
    ''' underscore, and the trimmed second underscore-separated part of the old name. With values
    ''' "IT" and "X1", "AAA_BBB.xml" becomes "ITX1_BBB.xml", and for "A_B_C" only "B" is kept. A
    ''' name without an underscore has no second part, so the error is reported and rethrown to
    ''' rigeneraXML.
    ''' </summary>
    Private Function RigeneraNomeFile(input As String) As String
        RigeneraNomeFile = String.Empty

        Try
            Dim word As String() = input.Split("_"c)    'vado a scomporre in più stringhe 

            RigeneraNomeFile = _esercente._DA_paeseAssegnante + _esercente._DA_codice + "_" + word(1).Trim
            Return RigeneraNomeFile
        Catch ex As Exception
            RigeneraNomeFile = input
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Throw ex
        End Try

    End Function

#End Region

End Class
