' Code-behind for the order operations form. The constructor builds and binds its grids to private
' DataTables, enables buttons from the order code and type, then fills the grids and disables
' control groups. Closing is refused unless the exit button has set a flag first. Once closed, the
' form frees its rescaler and runs a memory-clean routine. The supplier combo is rebuilt from a
' stored procedure on every drop-down, with a parallel array of supplier codes kept in step with
' the listed names.
Imports System.Data.SqlClient

Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Offsets are added to the title height and border width passed to the rescaler; they are
    ''' reset to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Close guard read by FormClosing; _bn_esci_Click sets it to True before calling Close.
    ''' </summary>
    Private _chiudi As Boolean = False
    Private _codOrdine As String = ""
    Private _codOrdineEliminato As String = ""
    Private _tipoOrdine As Byte = 0
    Private _numeroOrdine As Integer = 0
    Private _numeroOrdineEliminato As Integer = 0
    ''' <summary>
    ''' The grid tables are created once here and bound in the constructor, so later fills reach the
    ''' grids through the same instances.
    ''' </summary>
    Private TABELLORDINIELIMINATI As New DataTable("TABELLORDINIELIMINATI")
    Private _codFornitore As String = ""
    Private _codePulsanteForFocus As Integer = 0
    Private _rigaMultipla As Integer = -1
    Private _rigaMultiplaGestioneQTA As Integer = 0
    Private _calcoloPrezzi As Integer = -1 'cmb_GenerazionePrezzi, imposto a -1 così anche a selezione 0 scatena onAction
    Private _calcoloPrezziPerc As Decimal = 0
    Private _TABELLACATESCLUSE As New DataTable("TABELLACATESCLUSE")
    Private _TABELLAPOSTAZIONIITSELF As New DataTable("TABELLAPOSTAZIONIITSELF")
    Private _ordinamentoGriglia As Integer = 0

    Private _importExport_Tipo As Integer = -1
    Private _importExport_Estenzione As Integer = -1
    Private _importExport_Evento As Integer = -1
    Private _idRigaImportExport As Integer = -1 'Questo valore contiene l'ID delle righe da Selezionare nei CmB di ImportExport
    Private TABELLAIMPORT As New DataTable("TABELLAIMPORT")
    Private TABELLAEXPORT As New DataTable("TABELLAEXPORT")

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, offsetMDIX As Decimal, offsetMDIY As Decimal, ByVal codOrdine As String, ByVal tipoOrdine As Byte, ByVal numeroOrdine As Integer)
        Try
            ' Inizializza la finestra
            InitializeComponent()

            ' Grid columns are formatted before the DataTables are bound as data sources below.
            formattagrigliaNumeriData()
            formattagrigliaImport()
            formattagrigliaExport()
            formattagrigliaCategorie()
            formattagrigliaPostazioni()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            With Me
                .Width = 542
                .Height = 682
                .Font = New Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New System.Drawing.Point(320, 30)
                ' Without a container the form is top-level, so MDI offsets would wrongly shift
                ' the rescaled layout; they are zeroed instead.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The 1024x768 reference screen and the 542x682 size match the values set above, so
            ' the rescaler starts from the form's design size.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                                                          _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _
                                                          _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
                                                          542, 682)

            ' Caricamento dei link ai form
            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = 144 Then
            End If
            ' ----------------------------------- CARICAMENTO TABELLE ELEMENTI GRIGLIA
            _dgv_listaNumeri.DataSource = TABELLORDINIELIMINATI
            _dgv_import.DataSource = TABELLAIMPORT
            _dgv_export.DataSource = TABELLAEXPORT
            _dgv_ListaCategorie.DataSource = _TABELLACATESCLUSE
            _dgvListaPostazioni.DataSource = _TABELLAPOSTAZIONIITSELF


            ' Stored after binding but before the button logic, which reads these three fields.
            _codOrdine = codOrdine
            _tipoOrdine = tipoOrdine
            _numeroOrdine = numeroOrdine

            ' ------------------------------------ abilito o disabilito i bottoni
            If _codOrdine = "" Then
                ' An empty order code means there is no saved order yet, so neither receiving nor
                ' price realignment can be offered.
                _bn_Ricezione.Enabled = False
                _bn_allineaConPrezziAnagrafica.Enabled = False
            Else
                Select Case _tipoOrdine
                    ' Only type 3 orders can be moved to receiving; the button text shows the
                    ' order number, e.g. numeroOrdine 57 gives "Sposta Ordine Evaso n° 57 in
                    ' Ricezione".
                    Case 3
                        _bn_Ricezione.Enabled = True
                        'ATTENZIONE AL FILTRO **RICEZIONE** NELLA FORM PADRE "Menu Magazzino Ordini Categorizzati"
                        'dove scatta il controllo verifyCompletezzaModificaOrdine
                        _bn_Ricezione.Text = "Sposta Ordine Evaso n° " & _numeroOrdine & " in Ricezione"
                    Case Else
                        _bn_Ricezione.Enabled = False
                End Select
                _bn_allineaConPrezziAnagrafica.Enabled = True
            End If
            ' The deleted-order and supplier selections are cleared before the grids are filled,
            ' so no earlier choice is carried in.
            _codOrdineEliminato = ""
            _numeroOrdineEliminato = 0
            _codFornitore = ""
            ' ------------------------------------ recupero le liste degli elementi eliminati
            riempiGrigliaOrdiniEliminati()
            ' popolo il DataGrid di Import
            riempiGriglia_dgv_Import()
            ' popolo il DataGrid di Export
            riempiGriglia_dgv_Export()
            ' popolo il DataGrid delle postazioni
            riempiGrigliaPostazioniItSelf()
            ' popolo il DataGrid delle categorie
            riempiGrigliaCategorieEscluse()
            ' Disabilita i controlli Layout Griglia Raggruppato
            disableControlliLayoutGriglia()
            ' Disabilito i controlli di Import e Export 
            disableControlsImportExport()

            disableControlliImpostazioniVarie()
            selectImpostazioniGenerali()

        Catch ex As Exception
            ' Any failure in setup is reported through Msg.Err instead of being thrown, so the
            ' form object can still be created with only part of its setup done.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaTesti()
    End Sub
    Private Sub A191_New_Ordini_Operazioni_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window's own close box is cancelled here; only a close that follows setting _chiudi
        ' goes through.
        If Me._chiudi = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The rescaler is disposed and released only once the form is really closed.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            ' -----------------------------------------------------  esegui routine GC
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bn_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_esci.Click
        Try
            ' The flag must be set before Close, otherwise FormClosing cancels the close.
            Me._chiudi = True
            Me.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
        Dim ritorno As Boolean = False
        Try
            ' Or evaluates both checks; the result is True for Nothing and for DBNull.Value.
            ritorno = IsNothing(obj) Or IsDBNull(obj)
        Catch ex As Exception
            Throw ex
        End Try
        Return ritorno
    End Function

    Private Sub A191_New_Ordini_Operazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' When reverse agio calculation is not "SI" (compared case-insensitively), the last
            ' two price-generation options are removed.
            If _VG_NEW_ORDINI_Enable_CalcoloReverseAgio.ToUpper() <> "SI" Then
                ' Index 4 is removed before index 3. Removing 3 first would shift the original
                ' item 4 down to 3, and RemoveAt(4) would then hit a different item or go out of
                ' range.
                Me._cmb_GenerazionePrezzi.Items.RemoveAt(4)
                Me._cmb_GenerazionePrezzi.Items.RemoveAt(3)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ' aggiunta il 22/07/2013
    Private Sub _cmbFornitori_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitori.DropDown
        Dim dbconnectionGroup As New SqlConnection
        Dim dbreaderGroup As SqlClient.SqlDataReader = Nothing
        ' reset della lista prima di eseguire altre operazioni
        _listaFornitori = Nothing
        _cmbFornitori.Items.Clear()
        Try

            dbconnectionGroup.ConnectionString = GestioneDB.CNS(GestioneDB.CNS_TYPE.Gita)

            dbconnectionGroup.Open()
            ' The stored procedure runs on the open connection with no transaction and no
            ' parameters, and fills dbreaderGroup by reference.
            GestioneDB.FillReaderBySPInTransazione(dbconnectionGroup, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", Nothing, dbreaderGroup)
            ' eseguo la query sul database
            While dbreaderGroup.Read()
                ' The array is grown by one slot and then the new last slot takes the supplier
                ' code from column 0. Array index i therefore matches combo item i, whose text is
                ' the trimmed column 1.
                aggiungiElementoMatriceStringhe(_listaFornitori)
                _listaFornitori(UBound(_listaFornitori)) = dbreaderGroup(0)
                _cmbFornitori.Items.Add(dbreaderGroup(1).trim())
            End While
            ' chiudo questo lettore (come sempre e' meglio, non si sa mai)
            dbreaderGroup.Close() ' !!!!!!!!!!!!!! NOTA BENE !!!!!!!!!!!!!!! 

            dbreaderGroup = Nothing
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on both success and failure, so the connection opened above is always handed to
            ' KillConn.
            GestioneDB.KillConn(dbconnectionGroup)
        End Try
    End Sub

End Class
