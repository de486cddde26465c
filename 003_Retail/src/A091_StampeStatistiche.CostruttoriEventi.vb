' Sets up a statistics report form and handles its filter inputs. The constructor stores the
' caller and MDI data, then sizes and scales the form, loads localized captions, preselects a
' company read from the database and toggles two options from settings. Each filter search button
' blanks the shared found-code and found-description fields, opens a modal generic search dialog,
' then copies those fields into a private code field and a visible text box. Depending on which
' report radio is checked, ResetFilters first wipes the other filters. The company combo and the
' all-companies check box keep each other in step, and the form's scaling helper is disposed when
' the form closes.
Imports System.ComponentModel

Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region " Costruttori "

    ''' <summary>
    ''' Everything runs inside one Try, so a failure at any step is reported through Msg.Err and the
    ''' later steps are skipped, leaving a partly set up form. InitializeComponent must come first
    ''' because the caption, combo and visibility steps below all touch designer controls.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, _
        ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        ' inizializzazione manuale del form
        Try
            ' trasferimento parametri nella classe locale
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '---------------------------------------------------------
            ' size
            With Me
                ' 885 x 653 is the same size passed as the last two arguments to
                ' RidimensionamentoForm, so the scaler starts from the size set here. The font is
                ' fixed at 8.25 points, keeping its family and style, before scaling.
                .Width = 885
                .Height = 653
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' Without an MDI container the offsets are forced to 0 before the scaler adds
                ' _offsetMDIY to the title height and _offsetMDIX to the border width, so a
                ' standalone form is scaled without MDI margins.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' resize
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 885, 653)
            ' load images
            CaricaImmagini()
            ' load testi
            CaricaTesti()
            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Release Then
            End If
            _ds = New DataSet
            ' The company combo starts on the name returned by aziendaDefault, which opens its own
            ' connection; the combo shows an empty string if the query returns no rows or fails.
            _cmbAziende.Text = aziendaDefault()

            ' The split-stock check box is shown only when the vending machine list in settings is
            ' not empty.
            _chkDividiGiacenze.Visible = Not Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA._isEmpty

            ' The setting is upper-cased first, so "si" or "Si" count as "SI"; in that case the
            ' goods-movement option keeps the visibility it got from the designer, otherwise it is
            ' made visible.
            If Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI.ToUpper <> "SI" Then
                _rbSpostamentiMerce.Visible = True
            End If

        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Reads every row returned by SP_SELECT_DENOMINAZIONE_AZIENDE and keeps the first column of
    ''' the last row read, so with rows "A" then "B" the result is "B". The shared _conn is opened
    ''' here and handed to GestioneDB.KillConn in Finally whether the read succeeds or not; on error
    ''' the failure is reported and str is returned as it stood, "" if nothing was read.
    ''' </summary>
    Private Function aziendaDefault() As String
        Dim str As String = ""
        Try
            ' An existing _conn from an earlier call is reused, and its connection string is set
            ' again before each Open.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            Dim cmd As SqlClient.SqlCommand = _conn.CreateCommand
            With cmd
                ' With CommandType.Text the bare procedure name is sent as a batch; SQL Server
                ' runs a procedure named as the first statement of a batch, so no EXEC keyword is
                ' needed.
                .CommandText = "SP_SELECT_DENOMINAZIONE_AZIENDE"
                .CommandType = CommandType.Text
                Dim rd As SqlClient.SqlDataReader = .ExecuteReader
                With rd
                    Do While .Read
                        str = rd(0)
                    Loop
                    .Close()
                End With
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
        Return str
    End Function

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch err As Exception
            Msg.Err(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Must run after InitializeComponent, since every line dereferences a designer control. Each
    ''' caption comes from Localizzazione._DG by a fixed key, and a failure on any line stops the
    ''' remaining assignments, with the error reported.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                ' The three leading spaces pad the form title.
                .Text = "   " + Localizzazione._DG("00640001")
                ._lblOutOperazione.Text = Localizzazione._DG("00640002")
                ._bnAnnulla.Text = Localizzazione._DG("00640003")
                ._bnEsegui.Text = Localizzazione._DG("00640004")
                ._gbFiltri.Text = Localizzazione._DG("00640005")
                ._rdbNessunaSuddivisione.Text = Localizzazione._DG("00640006")
                ._rbAliquoteIva.Text = Localizzazione._DG("00640007")
                ._bnAliquoteIva.Text = Localizzazione._DG("00640008")
                ._rbReparti.Text = Localizzazione._DG("00640009")
                ._bnReparti.Text = Localizzazione._DG("00640010")
                ._rbOperatore.Text = Localizzazione._DG("00640011")
                ._bnOperatore.Text = Localizzazione._DG("00640012")
                ._rbFornitore.Text = Localizzazione._DG("00640013")
                ._bnFornitore.Text = Localizzazione._DG("00640014")
                ._rbCliente.Text = Localizzazione._DG("00640015")
                ._bnCliente.Text = Localizzazione._DG("00640016")

                ._rbTurno.Text = Localizzazione._DG("00640017")
                ._bnTurno.Text = Localizzazione._DG("00640018")
                ._rbPostazione.Text = Localizzazione._DG("00640019")
                ._bnPostazione.Text = Localizzazione._DG("00640020")
                ._rbScontrini.Text = Localizzazione._DG("00640021")
                ._bnScontrini.Text = Localizzazione._DG("00640022")

                ._rbCategoria.Text = Localizzazione._DG("00640023")
                ._bnCategoria.Text = Localizzazione._DG("00640024")
                ._rbGruppo.Text = Localizzazione._DG("00640025")
                ._bnGruppo.Text = Localizzazione._DG("00640026")
                ._rbProdotti.Text = Localizzazione._DG("00640027")
                ._rbSettore.Text = Localizzazione._DG("00640028")
                ._bnProdotti.Text = Localizzazione._DG("00640029")
                ._bnSettore.Text = Localizzazione._DG("00640030")

                ._gbPeriodo.Text = Localizzazione._DG("00640031")
                ._lblBoxMinFi.Text = Localizzazione._DG("00640032")
                ._lblBoxOraFi.Text = Localizzazione._DG("00640033")
                ._lblBoxMinIn.Text = Localizzazione._DG("00640034")
                ._lblBoxOraIn.Text = Localizzazione._DG("00640035")
                ._txtBoxMinFi.Text = Localizzazione._DG("00640036")
                ._txtBoxOraFi.Text = Localizzazione._DG("00640037")
                ._txtBoxMinIn.Text = Localizzazione._DG("00640038")
                ._txtBoxOraIn.Text = Localizzazione._DG("00640039")
                ._lblAlla.Text = Localizzazione._DG("00640042")
                ._lblAnalizzaDalla.Text = Localizzazione._DG("00640043")

                ._gbAziende.Text = Localizzazione._DG("00640044")
                ._chkAllAziende.Text = Localizzazione._DG("00640045")
                ._lblAzienda.Text = Localizzazione._DG("00640046")

                ._gbStatistiche.Text = Localizzazione._DG("00640047")
                ._rbFidelity.Text = Localizzazione._DG("00640048")
                ._rbMovimenti.Text = Localizzazione._DG("00640049")
                ._rbOperatoriLettBiometrico.Text = Localizzazione._DG("00640050")
                ._rbOpzione07.Text = Localizzazione._DG("00640051")
                ._rbOpzione06.Text = Localizzazione._DG("00640052")
                ._rbOpzione05.Text = Localizzazione._DG("00640053")
                ._rbOpzione04.Text = Localizzazione._DG("00640054")
                ._rbOpzione03.Text = Localizzazione._DG("00640055")
                ._rbOpzione02.Text = Localizzazione._DG("00640056")
                ._rbOpzione01.Text = Localizzazione._DG("00640057")
                ._rbOrdiniInterni.Text = Localizzazione._DG("00640058")
                ._rbOrdiniEsterni.Text = Localizzazione._DG("00640059")

                ._rbGiacenze.Text = Localizzazione._DG("00640060")
                ._rbVendite.Text = Localizzazione._DG("00640061")
                ._rbResi.Text = Localizzazione._DG("00640062")

                ._rb_giornaliero.Text = Localizzazione._DG("00640064")
                ._rb_periodico.Text = Localizzazione._DG("00640065")
                ._rb_mag_pos.Text = Localizzazione._DG("00640066")
                ._rb_mag_NegNulle.Text = Localizzazione._DG("00640067")
                ._rb_mag_tutte.Text = Localizzazione._DG("00640068")
                ._gb_tipo_visualizazione.Text = Localizzazione._DG("00640069")
                ._gb_tipo_visualizazione_giac.Text = Localizzazione._DG("00640070")
                ._rb_mag_nulle.Text = Localizzazione._DG("00640071")
                ._rb_margini.Text = Localizzazione._DG("00640072")
                ._rbTipoCliente.Text = Localizzazione._DG("00640073")
                ._bnTipoCliente.Text = Localizzazione._DG("00640074")
            End With
        Catch err As Exception
            Msg.Err(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

#End Region 'fine _____________________________________________________________________

#Region " Events "

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
    End Sub

    ''' <summary>
    ''' Disposes the scaling helper created in the constructor and asks F_Application.Clean_GC to
    ''' collect. A False result is turned into an exception so it goes through the same error report
    ''' as any other failure; nothing is rethrown to the closing form.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch err As Exception
            Msg.Err(GestioneErrori.TraceErr(err, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally

        End Try
    End Sub


#End Region 'fine _____________________________________________________________________

#Region "EVENTS"
    Private Sub bnAnnulla_Click(sender As Object, e As EventArgs) Handles _bnAnnulla.Click
        Try
            ' The archive-type combo is put back on ItemsListaArchivi.P before the form closes.
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P

            Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary> Rappresenta il buffer ricerca. lettura e scrittura tipo 'schermata ricerca' </summary>
    ''' <remarks> esegue ricerca </remarks>
    Public WriteOnly Property BufferRicerca As _Strutture.RisultatiRicercaGenerica
        Set(value As _Strutture.RisultatiRicercaGenerica)
            ' This setter is the member in this file that fills _codiceTrovato and
            ' _descrizioneTrovata, the two fields each search button reads after its dialog
            ' closes; the property has no getter, so the values can only be read through those
            ' fields.
            Try
                _codiceTrovato = value.Codice
                _descrizioneTrovata = value.Descrizione
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
            End Try
        End Set
    End Property

    ''' <summary> 
    ''' Pulisce l'input utente in base alla tipologia del controllo
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' ClearInput(Me) runs only when clean is True, the default; focus moves to startObject
        ' either way. Since startObject is typed Object, Focus is resolved at run time, so passing
        ' something without a Focus member fails there.
        If clean Then
            'Clean user input
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Fills the combo with a leading empty item, then the text of the first column of every row in
    ''' tb, in row order; other columns are ignored, and a failure midway leaves the items added so
    ''' far.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Dim dr As DataRow
        Try
            c.Items.Clear()
            c.Items.Add("")
            For Each dr In tb.Rows
                If Not IsNothing(dr.Item(0).ToString) Then
                    c.Items.Add(dr.Item(0).ToString)
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Returns True on the first TextBox or ComboBox found with non-empty text. For a top-level
    ''' GroupBox it looks at that box's children; for any other top-level control it scans the
    ''' form's direct children instead. Types are compared by full name, so classes derived from
    ''' TextBox or ComboBox do not match. If an exception occurs it is reported and the function
    ''' ends with its default value, False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each control As Control In Me.Controls
                If control.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each subControl As Control In control.Controls
                        If subControl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or (subControl.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                            If subControl.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each subControl As Control In Me.Controls
                        If subControl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or (subControl.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) Then
                            If subControl.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Function

    ''' <summary>
    ''' Clears each filter's hidden code together with its visible description, so a code never
    ''' stays active once its text box has been emptied here.
    ''' </summary>
    Private Sub ResetFilters()
        With Me
            ._codSettore = ""
            ._codGruppo = ""
            ._codCategoria = ""
            ._codProdotto = ""
            ._codPostazione = ""
            ._codCliente = ""
            ._codMarca = ""
            ._codtipoCliente = ""
            ._codFornitore = ""
            ._codOperatore = ""
            ._codAliquotaIva = ""
            ._codReparto = ""
            ._codTurno = ""
            ._codScontrino = ""
            ._codPagamento = ""
            ._txtTipoCliente.Text = ""
            ._txtSettore.Text = ""
            ._txtGruppo.Text = ""
            ._txtCategoria.Text = ""
            ._txtProdotti.Text = ""
            ._txtScontrini.Text = ""
            ._txtPostazione.Text = ""
            ._txtTurno.Text = ""
            ._txtMarca.Text = ""
            ._txtCliente.Text = ""
            ._txtOperatore.Text = ""
            ._txtReparti.Text = ""
            ._txtAliquoteIva.Text = ""
            ._txtPagamenti.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the company list from the database every time the drop-down opens, starting with an
    ''' empty entry; choosing that entry checks the all-companies box through
    ''' _cmbAziende_SelectedIndexChanged. The connection is released in Finally as in
    ''' aziendaDefault.
    ''' </summary>
    Private Sub _cmbAziende_DropDown(sender As Object, e As EventArgs) Handles _cmbAziende.DropDown
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            Dim cmd As SqlClient.SqlCommand = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DENOMINAZIONE_AZIENDE"
                .CommandType = CommandType.Text
                Dim rd As SqlClient.SqlDataReader = .ExecuteReader
                _cmbAziende.Items.Clear()
                _cmbAziende.Items.Add("")
                With rd
                    Do While .Read
                        If Not IsNothing(rd(0)) Then _cmbAziende.Items.Add(rd(0))
                    Loop
                    .Close()
                End With
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Picking a named company clears the all-companies box, and picking the empty entry sets it.
    ''' </summary>
    Private Sub _cmbAziende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _cmbAziende.SelectedIndexChanged
        If _cmbAziende.Text <> "" Then
            _chkAllAziende.Checked = False
        Else
            _chkAllAziende.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Checking the box blanks the company combo. Unchecking it while the combo is empty checks it
    ''' again at once, so the box can be off only while a company name is shown; that re-check
    ''' raises this handler again, which then just blanks the already empty text.
    ''' </summary>
    Private Sub _chkAllAziende_CheckedChanged(sender As Object, e As EventArgs) Handles _chkAllAziende.CheckedChanged
        If _chkAllAziende.Checked = True Then
            _cmbAziende.Text = ""
        Else
            If _cmbAziende.Text = "" Then
                _chkAllAziende.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the checked price-list option to a code: option 02 gives "L1" up to option 06 giving
    ''' "L5", and option 07 gives "AL". Options are tested in that order, and when none of them is
    ''' checked, for example only option 01, the result is "".
    ''' </summary>
    Private Function getListino() As String
        Dim listino As String = ""
        If Me._rbOpzione02.Checked Then
            listino = "L1"
        ElseIf Me._rbOpzione03.Checked Then
            listino = "L2"
        ElseIf Me._rbOpzione04.Checked Then
            listino = "L3"
        ElseIf Me._rbOpzione05.Checked Then
            listino = "L4"
        ElseIf Me._rbOpzione06.Checked Then
            listino = "L5"
        ElseIf Me._rbOpzione07.Checked Then
            listino = "AL"
        End If
        Return listino
    End Function


    ''' <summary>
    ''' Found fields are blanked, the SETTORI search opens modally with this form as its first
    ''' argument, then the result is stored. Other filters are wiped first unless the sales report
    ''' is selected, so only the sales report combines a sector with other filters.
    ''' </summary>
    Private Sub _bnSettore_Click(sender As Object, e As EventArgs) Handles _bnSettore.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim RicercaGenerica As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "SETTORI", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            RicercaGenerica.ShowDialog(Me)
            ' The fields were set to "" above, so this test fails only if something sets
            ' _codiceTrovato to Nothing while the dialog is open; if nothing writes them, the
            ' sector code and its text box both become "".
            If Not IsNothing(_codiceTrovato) Then
                If Not _rbVendite.Checked Then
                    Call ResetFilters()
                End If
                Me._codSettore = _codiceTrovato
                _txtSettore.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the sector search but against GRUPPI; the group is kept alongside other filters
    ''' only for the sales report.
    ''' </summary>
    Private Sub _bnGruppo_Click(sender As Object, e As EventArgs) Handles _bnGruppo.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim RicercaGenerica As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "GRUPPI", _Enumerazioni.ValueCallerToReturned.GruppoMerceologico, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            RicercaGenerica.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If Not _rbVendite.Checked Then
                    Call ResetFilters()
                End If
                Me._codGruppo = _codiceTrovato
                _txtGruppo.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' A category is kept alongside other filters for both the sales and the goods-movement
    ''' reports; for any other report ResetFilters runs before the new category is stored.
    ''' </summary>
    Private Sub _bnCategoria_Click(sender As Object, e As EventArgs) Handles _bnCategoria.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim RicercaGenerica As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "CATEGORIE", _Enumerazioni.ValueCallerToReturned.Categoria, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            RicercaGenerica.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If Not _rbVendite.Checked AndAlso Not _rbSpostamentiMerce.Checked Then
                    Call ResetFilters()
                End If
                Me._codCategoria = _codiceTrovato
                _txtCategoria.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' The product search follows the category rule: other filters stay only under the sales or
    ''' goods-movement report.
    ''' </summary>
    Private Sub _bnProdotti_Click(sender As Object, e As EventArgs) Handles _bnProdotti.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim indexAzienda As Integer = 0
            Dim cod_azienda As String = ""
            cod_azienda = Me.GetCodAziendaByDenominazione()
            Dim RicercaGenerica As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "PRODOTTI", _Enumerazioni.ValueCallerToReturned.Prodotto, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            RicercaGenerica.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If Not _rbVendite.Checked AndAlso Not _rbSpostamentiMerce.Checked Then
                    Call ResetFilters()
                End If
                Me._codProdotto = _codiceTrovato
                _txtProdotti.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub _bnScontrini_Click(sender As Object, e As EventArgs) Handles _bnScontrini.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim RicercaGenerica As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "SCONTRINI", _Enumerazioni.ValueCallerToReturned.Scontrino, _Enumerazioni.ModalityQuery.StatisticheForm, "")

            ' The start and end are built from the picker dates plus the hour and minute text
            ' boxes, and an empty box counts as 0. If the hour or minute is out of range, the
            ' constructor throws, the Catch reports it and the search dialog is never shown.
            Dim dataInizio As DateTime = New DateTime(Year(Me._dtpDalladata.Value), Month(Me._dtpDalladata.Value), DateAndTime.Day(Me._dtpDalladata.Value), CInt(Val(_txtBoxOraIn.Text)), CInt(Val(_txtBoxMinIn.Text)), 0)
            Dim dataFine As DateTime = New DateTime(Year(Me._dtpAlladata.Value), Month(Me._dtpAlladata.Value), DateAndTime.Day(Me._dtpAlladata.Value), CInt(Val(_txtBoxOraFi.Text)), CInt(Val(_txtBoxMinFi.Text)), 0)

            ' The dialog receives the start and end moments and the amount filter through its
            ' properties, all before ShowDialog.
            RicercaGenerica.DataInizio = dataInizio
            RicercaGenerica.DataFine = dataFine
            ' The amount filter is switched on only by _chkMaggioreDi. Its value is 0 when the
            ' text box is blank or only spaces, otherwise the untrimmed text, converted on
            ' assignment to the property's type; both IIf branches are evaluated, which is
            ' harmless here since neither has side effects.
            RicercaGenerica.abilitaScontrinoValoreFiltro = Me._chkMaggioreDi.Checked
            RicercaGenerica.scontrinoValoreFiltro = IIf(_txtScontrinoFiltroValore.Text.Trim = "", 0, _txtScontrinoFiltroValore.Text)

            RicercaGenerica.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                ' Other filters are wiped unless the sales report is chosen.
                If Not _rbVendite.Checked Then
                    Call ResetFilters()
                End If
                Me._codScontrino = _codiceTrovato
                _txtScontrini.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' A workstation filter is kept alongside others for the sales and the cash-drawer reports; for
    ''' any other report ResetFilters clears them first.
    ''' </summary>
    Private Sub _bnPostazione_Click(sender As Object, e As EventArgs) Handles _bnPostazione.Click
        Try
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            Dim RicercaGenerica As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "POSTAZIONI", _Enumerazioni.ValueCallerToReturned.Postazione, _Enumerazioni.ModalityQuery.StatisticheForm, "")
            RicercaGenerica.ShowDialog(Me)
            If Not IsNothing(_codiceTrovato) Then
                If Not _rbVendite.Checked AndAlso Not _rbCassetti.Checked Then
                    Call ResetFilters()
                End If
                Me._codPostazione = _codiceTrovato
                _txtPostazione.Text = _descrizioneTrovata
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub


#End Region 'fine _____________________________________________________________________
    ''' <summary>
    ''' Offsets of the form inside its MDI container; the constructor adds them to the scaler's
    ''' title height and border width, and zeroes them when there is no container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Hidden codes of the chosen filters, each set by a search button or cleared by ResetFilters
    ''' while the matching text box shows the description; an empty string means no filter on that
    ''' field.
    ''' </summary>
    Private _codSettore As String = ""
    Private _codGruppo As String = ""
    Private _codCategoria As String = ""
    Private _codProdotto As String = ""
    Private _codPostazione As String = ""
    Private _codPagamento As String = String.Empty
    Private _codCliente As String = ""
    Private _codMarca As String = ""
    Private _codtipoCliente As String = ""
    Private _codFornitore As String = ""
    Private _codOperatore As String = ""
    Private _codReparto As String = ""
    Private _codAliquotaIva As String = ""
    Private _codTurno As String = ""
    Private _codScontrino As String = ""

    Private _tipoArchivioSelezionato As Integer = 0
    Private _archivioDipendentiRaggiunto As Integer = 0
    Private _sequenzaRapida As Integer = 0
    Private _modalitaGiacenza As Integer = 0

End Class
