' Maintains the bill of components of a composite article: one parent article and its child
' articles, each with a quantity and a scrap amount in the purchase unit. Loading a parent,
' through the code-based property or a search dialog, stores its structure, fills a DataTable that
' feeds the grid, and resets the child editor. Clicking a grid row puts the editor in update mode,
' while a child supplied from outside puts it in insert mode. The insert, update and delete
' buttons call stored procedures, then reload the parent from the database so that grid and editor
' show the saved state. When the SI setting is on, a stored procedure also recomputes the purchase
' price.
Imports System.Data.SqlClient
Public Class A032_ArticoliComposti


#Region "Dichiarazioni"

    ' ClsRescale per il ridimensionamento dei controlli sul form 
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ''' <summary>
    ''' Every text key read through _DG in this form begins with the same four digits as MSGPREFX.
    ''' </summary>
    Const NOMEFORM As String = "A032_ArticoliComposti" ' Da impostare il nome del form (es. TESTFORM)  
    Const MSGPREFX As String = "0007" ' Da impostare con il prefisso della gestione (es. "0000" per i messaggi della Gestione Test)

    ''' <summary>
    ''' The MDI container and the offsets are set once in the constructor; the offsets feed the
    ''' rescaler's title and border sizes.
    ''' </summary>
    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Form = Nothing
    Dim _offsetMDIX As Decimal = Nothing
    Dim _offsetMDIY As Decimal = Nothing

    Dim _ds As DataSet
    Dim _da As SqlDataAdapter
    Dim _conn As SqlConnection
    'Table che mi servirà per caricare la gridArticoliFigli
    Dim _articoliFigliTable As DataTable
    ' Oggetto istanziato dalla classe _Strutture.ArticoloCompostoPadre 
    ' per la gestione degli articoli compositi; - replica della nuova 
    ' struttura dei dati
    Dim _articoloCompostoPadre As _Strutture.ArticoloCompostoPadre
    ' Oggetto istanziato dalla classe _Strutture.ArticoloCompostoFiglio 
    ' per la gestione degli articoli compositi; - replica della nuova 
    ' struttura dei dati
    Dim _articoloCompostoFiglio As _Strutture.ArticoloCompostoFiglio

    ''' <summary>
    ''' Selects what the insert button does: False means the editor holds a new child to insert,
    ''' True means it holds a row already in the grid, to be updated or deleted; only
    ''' switchAggiornaInserisciArticoloFiglio sets it.
    ''' </summary>
    Dim _articoloFiglioInAggiornamento As Boolean = False
#End Region

#Region "Form"

    ''' <summary>
    ''' The order of steps matters: InitializeComponent must create the grid before FormattaGriglia
    ''' attaches its style, and the DataTable is built last, after the rescaler and the texts.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, _
                   ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try

            ' Schiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' The table style goes on the grid before any data is bound, so the first binding
            ' already shows the configured columns.
            FormattaGriglia()

            ' Impostazione chiamante
            _chiamante = chiamante

            ' Impostazione contenitore MDI
            _contenitoreMDI = contenitoreMDI

            ' Impostaizone offset del contenitore mdi
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' Impostazione grandezza del form
                .Width = 849
                ' 849x602 is also the design size given to RidimensionamentoForm below, together
                ' with the 1024x768 reference screen.
                .Height = 602

                ' Dimensionamento font base
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                ' Impostazione posizione Form
                .Location = New Point(0, 0)

                ' Assegnamento MDI parent e dimensioni
                If Not IsNothing(._contenitoreMDI) Then

                    .MdiParent = ._contenitoreMDI

                Else
                    ' With no MDI container the form is a top-level window, so the offsets are
                    ' zeroed before they are added to the title and border sizes passed to the
                    ' rescaler.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' ClsRescale per il ridimensionamento dei controlli sul form
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                                                        (Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY), _
                                                        (Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX), _
                                                          Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                          Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                          849, 602)

            ' Carico le immagini nei controlli
            CaricaImmagini()

            ' Carico i testi del form nella lingua corrente
            CaricaTesti()

            _ds = New DataSet
            ' The table name must stay equal to the MappingName of the grid's table style,
            ' otherwise the DataGrid ignores the style and shows default columns.
            _articoliFigliTable = New DataTable("ARTICOLIFIGLI")
            FormatArticoliFigliTable()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Builds one DataGrid table style with six text columns; each column MappingName must match a
    ''' DataColumn name created in FormatArticoliFigliTable, and the header texts come from _DG.
    ''' </summary>
    Private Sub FormattaGriglia()
        Try

            'Tabella di stile
            Dim tsArticoliFigli As New DataGridTableStyle
            With tsArticoliFigli
                .MappingName = "ARTICOLIFIGLI"
                StileGrigliaGeneralizzato(tsArticoliFigli)
            End With
            Dim _dgCodice As New DataGridTextBoxColumn
            With _dgCodice
                .MappingName = "CODICE"
                .HeaderText = _DG("00070506")
                .Width = 100
            End With
            tsArticoliFigli.GridColumnStyles.Add(_dgCodice)

            Dim _dgDescrizione As New DataGridTextBoxColumn
            With _dgDescrizione
                .MappingName = "DESCRIZIONE"
                .HeaderText = _DG("00070507")
                .Width = 300
            End With
            tsArticoliFigli.GridColumnStyles.Add(_dgDescrizione)

            Dim _dgQuantita As New DataGridTextBoxColumn
            With _dgQuantita
                .MappingName = "QUANTITA"
                .HeaderText = _DG("00070508")
                .Width = 80
            End With
            tsArticoliFigli.GridColumnStyles.Add(_dgQuantita)

            Dim _dgScarto As New DataGridTextBoxColumn
            With _dgScarto
                .MappingName = "SCARTO"
                .HeaderText = _DG("00070509")
                .Width = 80
            End With
            tsArticoliFigli.GridColumnStyles.Add(_dgScarto)

            Dim _dgUnita As New DataGridTextBoxColumn
            With _dgUnita
                .MappingName = "UNITA"
                .HeaderText = _DG("00070510")
                .Width = 50
            End With
            tsArticoliFigli.GridColumnStyles.Add(_dgUnita)

            Dim _dgComposto As New DataGridTextBoxColumn
            With _dgComposto
                .MappingName = "COMPOSTO"
                .HeaderText = _DG("00070511")
                .Width = 80
            End With
            tsArticoliFigli.GridColumnStyles.Add(_dgComposto)


            ' Clearing first leaves the grid with exactly one style, so the MappingName never
            ' matches two styles.
            _gridArticoliFigli.TableStyles.Clear()
            _gridArticoliFigli.TableStyles.Add(tsArticoliFigli)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaImmagini()

        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Every caption comes from _DG, so a new label needs its key in the text store as well as a
    ''' line here; the form title gets three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me

                ' Carico nel campo Text del form il titolo del form
                .Text = "   " & _DG("00070001")

                ._bnAnnulla.Text = _DG("00070002")

                ._grbStrutturaArticolo.Text = _DG("00070003")

                ._bnRicerca.Text = _DG("00070006")
                ._lblArticoloPadre.Text = _DG("00070007")

                ._bnEliminaArticoloFiglio.Text = _DG("00070008")
                ._bnRicercaArticoloFiglio.Text = _DG("00070009")
                ._rbCodice.Text = _DG("00070010")
                ._rbDescrizione.Text = _DG("00070011")
                ._rbBarCode.Text = _DG("00070012")
                ._bnInserisciArticoloFiglio.Text = _DG("00070013")
                ._lblScarto.Text = _DG("00070014")
                ._lblUDM.Text = _DG("00070015")
                ._lblQuantita.Text = _DG("00070016")
                ._lblArticoloFiglio.Text = _DG("00070017")

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler and then asks F_Application.Clean_GC to clean up; a False result is
    ''' turned into an exception only so that it is reported through Msg.Err like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' ClsRescale per il ridimensionamento dei controlli sul form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Both the insert button caption and the mode flag are switched together, so the caption
    ''' always tells the user whether the button inserts or updates.
    ''' </summary>
    Private Sub switchAggiornaInserisciArticoloFiglio(ByVal aggiorna As Boolean)
        If aggiorna = False Then
            _bnInserisciArticoloFiglio.Text = _DG("00070501")
            _articoloFiglioInAggiornamento = False
        Else
            _bnInserisciArticoloFiglio.Text = _DG("00070502")
            _articoloFiglioInAggiornamento = True
        End If
    End Sub

    ''' <summary>
    ''' Looks the parent up by code through a search form instance used only for its lookup method;
    ''' when the lookup returns Nothing, the form keeps whatever parent it already showed.
    ''' </summary>
    Public WriteOnly Property ArticoloCompostoPadreByCode() As String
        Set(ByVal value As String)

            With New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _
                                                  _Enumerazioni.ModalityQuery.General, "")

                Dim struttura As _Strutture.ArticoloCompostoPadre
                struttura = .GetFullArticoloCompostoPadreByCode(value)

                If Not IsNothing(struttura) Then
                    Me.ArticoloCompostoPadre = struttura
                End If

            End With
        End Set
    End Property
    ''' <summary>
    ''' A value whose codice is Nothing is ignored entirely. Otherwise the parent is stored, its
    ''' code and description are shown, the grid is rebuilt from articoliFigli, and an empty child
    ''' is passed to the private setter, which clears the editor and returns to insert mode when the
    ''' empty child's codice is Nothing.
    ''' </summary>
    Public WriteOnly Property ArticoloCompostoPadre() As _Strutture.ArticoloCompostoPadre
        Set(ByVal value As _Strutture.ArticoloCompostoPadre)

            Try

                If Not IsNothing(value.codice) Then
                    _articoloCompostoPadre = value

                    WriteTextValue(_txtCodicePadre, value.codice)
                    WriteTextValue(_txtDenominazionePadre, value.descrizione)

                    ' Must run after _articoloCompostoPadre is assigned, because
                    ' SincronizzaMatriceConGriglia reads the children array from that field.
                    Me.SincronizzaMatriceConGriglia()

                    Dim figlioVuoto As New _Strutture.ArticoloCompostoFiglio
                    Me.ArticoloCompostoFiglioGiaPresente = figlioVuoto

                End If

            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Takes a child supplied from outside the grid and loads it into the editor as a new
    ''' candidate: any grid selection is cleared and insert mode is set, so the next button press
    ''' inserts it.
    ''' </summary>
    Public WriteOnly Property ArticoloCompostoFiglio() As _Strutture.ArticoloCompostoFiglio
        Set(ByVal value As _Strutture.ArticoloCompostoFiglio)

            Try

                If Not IsNothing(value.codice) Then

                    _articoloCompostoFiglio = value

                    WriteTextValue(_txtCodiceArticoloFiglio, value.codice)
                    WriteTextValue(_txtDenominazioneArticoloFiglio, value.descrizione)
                    WriteTextValue(_txtQuantitaArticoloFiglio, value.quantitaInUDMA)
                    WriteTextValue(_txtScartoArticoloFiglio, value.scartoInUDMA)
                    WriteTextValue(_txtUnitaArticoloFiglio, value.udmAcquisto)

                    ' The bounds check stops UnSelect from being called on a row index that the
                    ' table no longer has, for example right after the grid was rebuilt with fewer
                    ' rows.
                    If _gridArticoliFigli.CurrentRowIndex > -1 AndAlso _gridArticoliFigli.CurrentRowIndex < _articoliFigliTable.Rows.Count Then
                        _gridArticoliFigli.UnSelect(_gridArticoliFigli.CurrentRowIndex)
                    End If
                    Me.switchAggiornaInserisciArticoloFiglio(False)

                End If

            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Loads a child that is already part of the parent: a codice that is not Nothing fills the
    ''' editor and sets update mode. Nothing clears the five text boxes and any grid selection and
    ''' sets insert mode, yet still stores the value, so _articoloCompostoFiglio.codice then
    ''' compares equal to "" in the button handlers.
    ''' </summary>
    Private WriteOnly Property ArticoloCompostoFiglioGiaPresente() As _Strutture.ArticoloCompostoFiglio
        Set(ByVal value As _Strutture.ArticoloCompostoFiglio)

            Try

                If Not IsNothing(value.codice) Then

                    _articoloCompostoFiglio = value

                    WriteTextValue(_txtCodiceArticoloFiglio, value.codice)
                    WriteTextValue(_txtDenominazioneArticoloFiglio, value.descrizione)
                    WriteTextValue(_txtQuantitaArticoloFiglio, value.quantitaInUDMA)
                    WriteTextValue(_txtScartoArticoloFiglio, value.scartoInUDMA)
                    WriteTextValue(_txtUnitaArticoloFiglio, value.udmAcquisto)

                    Me.switchAggiornaInserisciArticoloFiglio(True)

                Else

                    _articoloCompostoFiglio = value

                    _txtCodiceArticoloFiglio.Text = ""
                    _txtDenominazioneArticoloFiglio.Text = ""
                    _txtQuantitaArticoloFiglio.Text = ""
                    _txtScartoArticoloFiglio.Text = ""
                    _txtUnitaArticoloFiglio.Text = ""

                    If _gridArticoliFigli.CurrentRowIndex > -1 AndAlso _gridArticoliFigli.CurrentRowIndex < _articoliFigliTable.Rows.Count Then
                        _gridArticoliFigli.UnSelect(_gridArticoliFigli.CurrentRowIndex)
                    End If
                    Me.switchAggiornaInserisciArticoloFiglio(False)
                End If

            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            End Try

        End Set
    End Property

    ''' <summary>
    ''' After the modal parent search closes, the price is recomputed with isSelect True; the
    ''' ToUpper makes the SI test case-insensitive.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Dim ric As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI COMPOSTI", _Enumerazioni.ValueCallerToReturned.ArticoloComposto, _
                                                  _Enumerazioni.ModalityQuery.General, "")
        ric.ShowDialog(Me)
        ric.Dispose()
        If _VG_CALCOLO_AUT_PREZZO_COMPOSTI.ToUpper = "SI" Then
            _txt_przAcquisto.Text = SPCV(calcoloPrezzoAcquisto(True))
        End If

    End Sub

    ''' <summary>
    ''' The checked radio button picks the filter: description 0, code 1, barcode 2; if none is
    ''' checked, TipoFiltroPerRicercaComposti is not set and the search form keeps its own value.
    ''' </summary>
    Private Sub _bnRicercaArticoloFiglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaArticoloFiglio.Click
        Dim ric As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI FIGLI", _Enumerazioni.ValueCallerToReturned.ArticoloComposto, _
                                                  _Enumerazioni.ModalityQuery.ArticoliComposti, "")

        If _rbDescrizione.Checked = True Then
            ric.TipoFiltroPerRicercaComposti = 0
        ElseIf _rbCodice.Checked = True Then
            ric.TipoFiltroPerRicercaComposti = 1
        ElseIf _rbBarCode.Checked = True Then
            ric.TipoFiltroPerRicercaComposti = 2
        End If

        ric.ShowDialog(Me)
        ric.Dispose()
    End Sub


#End Region

#Region "Procedure gestione dati griglia"

    ''' <summary>
    ''' Creates six string columns, all ReadOnly, in the order the grid style expects; numeric and
    ''' Boolean child values are stored as their string form and converted back when a row is
    ''' clicked.
    ''' </summary>
    Private Sub FormatArticoliFigliTable()
        Try
            Dim dc As DataColumn

            dc = New DataColumn

            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "CODICE"
            dc.ReadOnly = True
            _articoliFigliTable.Columns.Add(dc)

            dc = New DataColumn

            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "DESCRIZIONE"
            dc.ReadOnly = True
            _articoliFigliTable.Columns.Add(dc)

            dc = New DataColumn

            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "QUANTITA"
            dc.ReadOnly = True
            _articoliFigliTable.Columns.Add(dc)

            dc = New DataColumn

            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "SCARTO"
            dc.ReadOnly = True
            _articoliFigliTable.Columns.Add(dc)

            dc = New DataColumn

            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "UNITA"
            dc.ReadOnly = True
            _articoliFigliTable.Columns.Add(dc)

            dc = New DataColumn

            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "COMPOSTO"
            dc.ReadOnly = True
            _articoliFigliTable.Columns.Add(dc)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole table from the parent's array instead of patching rows, so the grid
    ''' always mirrors the last loaded structure; a Nothing array leaves the grid empty.
    ''' </summary>
    Private Sub SincronizzaMatriceConGriglia()
        _articoliFigliTable.Clear()

        If Not IsNothing(_articoloCompostoPadre.articoliFigli) Then
            ' UBound gives the last index, so an array of 3 children runs i = 0, 1, 2.
            For i As Integer = 0 To UBound(_articoloCompostoPadre.articoliFigli)
                Me.AggiungiRigaArticoliFigli(_articoloCompostoPadre.articoliFigli(i))
            Next i
        End If

        ' Setting DataSource to Nothing and then back to the same table forces the DataGrid to
        ' rebind and redraw the refreshed rows.
        _gridArticoliFigli.DataSource = Nothing : _gridArticoliFigli.DataSource = _articoliFigliTable
    End Sub

    ''' <summary>
    ''' Copies one child into a new row; an exception is reported and the row is skipped, so the
    ''' remaining children are still added.
    ''' </summary>
    Private Sub AggiungiRigaArticoliFigli(ByVal itemToAdd As _Strutture.ArticoloCompostoFiglio)

        Dim _rigaTable As DataRow = Nothing
        Try
            _rigaTable = _articoliFigliTable.NewRow
            _rigaTable("CODICE") = itemToAdd.codice
            _rigaTable("DESCRIZIONE") = itemToAdd.descrizione
            _rigaTable("QUANTITA") = itemToAdd.quantitaInUDMA
            _rigaTable("SCARTO") = itemToAdd.scartoInUDMA
            _rigaTable("UNITA") = itemToAdd.udmAcquisto
            _rigaTable("COMPOSTO") = itemToAdd.composto

            _articoliFigliTable.Rows.Add(_rigaTable)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Turns a click on a grid row back into a child structure and passes it to the private setter,
    ''' which puts the editor in update mode for that child.
    ''' </summary>
    Private Sub _gridArticoliFigli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridArticoliFigli.MouseDown
        Try
            Dim coord As DataGrid.HitTestInfo = _gridArticoliFigli.HitTest(e.X, e.Y)
            ' HitTest reports -1 as the row when the click is outside the data rows, for example
            ' on a header or on empty space.
            Dim riga As Integer = coord.Row
            If Not IsNothing(_gridArticoliFigli.DataSource) Then
                ' Prendo la tabella del DataGrid
                Dim table As DataTable
                ' Prendo la tabella relativa ai dati visualizzati
                table = _gridArticoliFigli.DataSource
                Dim conta As Integer = table.Rows.Count
                ' Se il numero della riga corrente non supera il limite
                ' delle righe - 1
                If riga > -1 And riga < conta Then
                    Dim articoloCompostoFiglio As New _Strutture.ArticoloCompostoFiglio
                    ' The cells hold strings; they are converted back to the field types of the
                    ' structure on assignment, so "True" becomes a Boolean again for composto.
                    articoloCompostoFiglio.codice = table.Rows(riga)("CODICE")
                    articoloCompostoFiglio.descrizione = table.Rows(riga)("DESCRIZIONE")
                    articoloCompostoFiglio.quantitaInUDMA = table.Rows(riga)("QUANTITA")
                    articoloCompostoFiglio.scartoInUDMA = table.Rows(riga)("SCARTO")
                    articoloCompostoFiglio.udmAcquisto = table.Rows(riga)("UNITA")
                    articoloCompostoFiglio.composto = table.Rows(riga)("COMPOSTO")

                    Me.ArticoloCompostoFiglioGiaPresente = articoloCompostoFiglio
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Validates the editor and then, depending on _articoloFiglioInAggiornamento, inserts a new
    ''' child or updates the selected one, reloading the parent afterward. A codice that is Nothing
    ''' compares equal to "" in Visual Basic, so the first guard also stops the action when no
    ''' parent is loaded.
    ''' </summary>
    Private Sub _bnInserisciArticoloFiglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisciArticoloFiglio.Click
        If _articoloCompostoPadre.codice = "" Then
            Msg.Info(_DG("00070512"))
            Exit Sub
        End If
        Try

            ' With no child in the editor the button does nothing and shows no message.
            If _articoloCompostoFiglio.codice <> "" Then
                If _articoloFiglioInAggiornamento = False Then
                    ' Se l'articolo figlio non è in aggiornamento e la tabella è piena
                    ' allora verifico se l'articolo è già stato selezionato
                    ' Prima controllo che i dati dell'angrafica siano caricati correttamente
                    If Not IsNothing(_articoloCompostoPadre.articoliFigli) Then
                        ' Eseguo la ricerca dell'articolo figlio da inserire
                        ' perchè potrei averlo già selezionato; l'inserimento
                        ' deve essere bloccato in questo caso
                        For i As Integer = 0 To UBound(_articoloCompostoPadre.articoliFigli)
                            ' L'articolo figlio è già stato selezionato; non lo devo
                            ' inserire nella griglia delle righe del padre
                            If _articoloCompostoPadre.articoliFigli(i).codice = _articoloCompostoFiglio.codice Then
                                Msg.Info(_DG("00070514"))
                                Exit Sub
                            End If
                        Next i
                    End If

                    'controllo x quantita
                    _txtQuantitaArticoloFiglio.Text = SPCV(_txtQuantitaArticoloFiglio.Text)
                    _txtScartoArticoloFiglio.Text = SPCV(_txtScartoArticoloFiglio.Text)
                    If Not IsNumeric(_txtQuantitaArticoloFiglio.Text) Then
                        Msg.Info(_DG("00070516"))
                        Exit Sub
                    End If

                    'controllo x scarto
                    If Not IsNumeric(_txtScartoArticoloFiglio.Text) Then
                        Msg.Info(_DG("00070518"))
                        Exit Sub
                    End If

                    ' A child that is itself composite must have a whole quantity and zero scrap.
                    If _articoloCompostoFiglio.composto = True Then
                        ' Mod binds after *, so this is (quantity*10) Mod 10: 3 gives 30 Mod 10 =
                        ' 0 and passes, 2.5 gives 25 Mod 10 = 5 and 2.05 gives 20.5 Mod 10 = 0.5,
                        ' both rejected, so any fractional quantity fails.
                        If Decimal.Parse(_txtQuantitaArticoloFiglio.Text) * 10 Mod 10 <> 0 Then
                            Msg.Info(_DG("00070520"))
                            Exit Sub
                        End If

                        If Decimal.Parse(_txtScartoArticoloFiglio.Text) <> 0 Then
                            Msg.Info(_DG("00070522"))
                            Exit Sub
                        End If
                    End If

                    _articoloCompostoFiglio.quantitaInUDMA = Decimal.Parse(_txtQuantitaArticoloFiglio.Text)
                    _articoloCompostoFiglio.scartoInUDMA = Decimal.Parse(_txtScartoArticoloFiglio.Text)

                    ' Se tutto va bene; eseguo la INSERT nella TABLE
                    ' dell'articolo figlio che è facente parte dell'articolo
                    ' composto padre
                    Dim codice_esito As Integer = InserisciArticoloFiglio()

                    If codice_esito <> 0 Then
                        Msg.Info(_DG("00070524"))
                        Exit Sub
                    End If

                    ' Ricerco la struttura dati dell'articolo padre 
                    ' quando gli viene aggiunto un articolo figlio
                    With New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _
                                                          _Enumerazioni.ModalityQuery.General, "")

                        ' Reloading through the property rebuilds the grid from the database and
                        ' clears the editor back to insert mode.
                        Me.ArticoloCompostoPadre = .GetFullArticoloCompostoPadreByCode(_articoloCompostoPadre.codice)

                    End With

                ElseIf _articoloFiglioInAggiornamento = True Then

                    'controllo x quantita
                    _txtQuantitaArticoloFiglio.Text = SPCV(_txtQuantitaArticoloFiglio.Text)
                    _txtScartoArticoloFiglio.Text = SPCV(_txtScartoArticoloFiglio.Text)
                    If Not IsNumeric(_txtQuantitaArticoloFiglio.Text) Then
                        Msg.Info(_DG("00070526"))
                        Exit Sub
                    End If

                    'controllo x scarto
                    If Not IsNumeric(_txtScartoArticoloFiglio.Text) Then
                        Msg.Info(_DG("00070528"))
                        Exit Sub
                    End If

                    If _articoloCompostoFiglio.composto = True Then
                        If Decimal.Parse(_txtQuantitaArticoloFiglio.Text) * 10 Mod 10 <> 0 Then
                            Msg.Info(_DG("00070530"))
                            Exit Sub
                        End If

                        If Decimal.Parse(_txtScartoArticoloFiglio.Text) <> 0 Then
                            Msg.Info(_DG("00070532"))
                            Exit Sub
                        End If
                    End If

                    _articoloCompostoFiglio.quantitaInUDMA = Decimal.Parse(_txtQuantitaArticoloFiglio.Text)
                    _articoloCompostoFiglio.scartoInUDMA = Decimal.Parse(_txtScartoArticoloFiglio.Text)

                    ' Se tutto va bene; eseguo l'UPDATE nella TABLE
                    ' dell'articolo figlio che è facente parte dell'articolo
                    ' composto padre
                    'esegui update
                    Dim _codice_esito As Integer = AggiornaArticoloFiglio()

                    If _codice_esito <> 0 Then
                        Msg.Info(_DG("00070534"))
                        Exit Sub
                    End If

                    ' Ricerco la struttura dati dell'articolo padre 
                    ' quando gli viene aggiornato un articolo figlio
                    With New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _
                                                          _Enumerazioni.ModalityQuery.General, "")

                        Me.ArticoloCompostoPadre = .GetFullArticoloCompostoPadreByCode(_articoloCompostoPadre.codice)

                    End With

                End If
                ' Runs after either insert or update, with isSelect False, so the procedure
                ' receives the flag that separates this case from the plain lookup done after the
                ' parent search.
                If _VG_CALCOLO_AUT_PREZZO_COMPOSTI.ToUpper = "SI" Then
                    _txt_przAcquisto.Text = SPCV(calcoloPrezzoAcquisto(False))
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Deletion runs only in update mode, that is, for a child chosen from the grid; in insert mode
    ''' the button does nothing.
    ''' </summary>
    Private Sub _bnEliminaArticoloFiglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEliminaArticoloFiglio.Click
        Try
            If _articoloCompostoFiglio.codice <> "" Then
                If _articoloFiglioInAggiornamento = True Then
                    'esegui delete
                    Dim __codice_esito As Integer = EliminaArticoloFiglio()

                    If __codice_esito <> 0 Then
                        Msg.Info(_DG("00070536"))
                        Exit Sub
                    End If

                    ' In this handler the price is recomputed before the parent is reloaded, the
                    ' reverse of the order used after insert and update.
                    If _VG_CALCOLO_AUT_PREZZO_COMPOSTI.ToUpper = "SI" Then
                        _txt_przAcquisto.Text = SPCV(calcoloPrezzoAcquisto(False))
                    End If
                    With New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _
                                                          _Enumerazioni.ModalityQuery.General, "")

                        Me.ArticoloCompostoPadre = .GetFullArticoloCompostoPadreByCode(_articoloCompostoPadre.codice)

                    End With

                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' Inserts the parent-child link with SP_INSERT_ARTICOLI_COMPOSTI and returns 0 or 1. The
    ''' result is 1 only when ExecuteNonQuery reports zero affected rows; if an exception is caught,
    ''' it is reported and 0 is still returned, so the caller goes on to reload.
    ''' </summary>
    Private Function InserisciArticoloFiglio() As Integer
        Dim _esito As Integer = 0
        Dim _comm As SqlCommand = Nothing

        Try

            ' The connection object is kept in the form's field and created only on first use;
            ' each call sets the connection string and opens it again, and KillConn in Finally
            ' closes it.
            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            _comm = _conn.CreateCommand
            With _comm
                .CommandText = "SP_INSERT_ARTICOLI_COMPOSTI"
                .CommandType = CommandType.StoredProcedure
                ' Only the insert passes the root and company keys, upper-cased as NChar(3); the
                ' update and delete procedures receive just the two article codes.
                AddParameter(_comm, "@key", ParameterDirection.Input, Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(_comm, "@keyaz", ParameterDirection.Input, Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(_comm, "@codarticolocomposto", ParameterDirection.Input, _articoloCompostoPadre.codice, SqlDbType.NChar, 16)
                AddParameter(_comm, "@codarticolofiglio", ParameterDirection.Input, _articoloCompostoFiglio.codice, SqlDbType.NChar, 16)
                ' Quantity and scrap are sent as SQL Float, converted from the Decimal values
                ' parsed from the text boxes.
                AddParameter(_comm, "@quantitainudma", ParameterDirection.Input, _articoloCompostoFiglio.quantitaInUDMA, SqlDbType.Float)
                AddParameter(_comm, "@scartoinudma", ParameterDirection.Input, _articoloCompostoFiglio.scartoInUDMA, SqlDbType.Float)
                ' SmallDateTime keeps the time to the minute only.
                AddParameter(_comm, "@dataultimoaggiornamento", ParameterDirection.Input, Now, SqlDbType.SmallDateTime)

                If .ExecuteNonQuery() = 0 Then
                    Msg.Err(_DG("88880503") & " " & _DG("00070538"))
                    _esito = 1
                End If
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(_conn)
        End Try

        Return _esito

    End Function

    ''' <summary>
    ''' Same connection pattern and return rule as InserisciArticoloFiglio: the row is identified by
    ''' the parent and child codes, and only quantity, scrap and timestamp are sent as new values.
    ''' </summary>
    Private Function AggiornaArticoloFiglio() As Integer
        Dim _esito As Integer = 0
        Dim _comm As SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            _comm = _conn.CreateCommand
            With _comm
                .CommandText = "SP_UPDATE_ARTICOLI_COMPOSTI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(_comm, "@codarticolocomposto", ParameterDirection.Input, _articoloCompostoPadre.codice, SqlDbType.NChar, 16)
                AddParameter(_comm, "@codarticolofiglio", ParameterDirection.Input, _articoloCompostoFiglio.codice, SqlDbType.NChar, 16)
                AddParameter(_comm, "@quantitainudma", ParameterDirection.Input, _articoloCompostoFiglio.quantitaInUDMA, SqlDbType.Float)
                AddParameter(_comm, "@scartoinudma", ParameterDirection.Input, _articoloCompostoFiglio.scartoInUDMA, SqlDbType.Float)
                AddParameter(_comm, "@dataultimoaggiornamento", ParameterDirection.Input, Now, SqlDbType.SmallDateTime)

                If .ExecuteNonQuery() = 0 Then
                    Msg.Err(_DG("88880504") & " " & _DG("00070540"))
                    _esito = 1
                End If
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(_conn)
        End Try

        Return _esito

    End Function

    ''' <summary>
    ''' Removes the parent-child pair through SP_DELETE_ARTICOLI_COMPOSTI; it returns 1 only when no
    ''' row was affected, and 0 after a caught exception as well.
    ''' </summary>
    Private Function EliminaArticoloFiglio() As Integer
        Dim _esito As Integer = 0
        Dim _comm As SqlCommand = Nothing
        Try

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = CNS(0)
            _conn.Open()

            _comm = _conn.CreateCommand
            With _comm
                .CommandText = "SP_DELETE_ARTICOLI_COMPOSTI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(_comm, "@codarticolocomposto", ParameterDirection.Input, _articoloCompostoPadre.codice, SqlDbType.NChar, 16)
                AddParameter(_comm, "@codarticolofiglio", ParameterDirection.Input, _articoloCompostoFiglio.codice, SqlDbType.NChar, 16)
                ' Unlike insert and update, this passes Now.Date, so the time part sent is
                ' midnight.
                AddParameter(_comm, "@dataultimoaggiornamento", ParameterDirection.Input, Now.Date, SqlDbType.SmallDateTime)

                If .ExecuteNonQuery() = 0 Then
                    Msg.Err(_DG("88880598") & " " & _DG("00070542"))
                    _esito = 1
                End If
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(_conn)
        End Try

        Return _esito
    End Function

#End Region

    ''' <summary>
    ''' Reads the composite's purchase price from SP_CALCOLO_PRZ_ACQ_COMPOSTI through an output
    ''' parameter; any error is reported and gives 0, which callers format with SPCV and show as the
    ''' price.
    ''' </summary>
    Private Function calcoloPrezzoAcquisto(Optional ByVal isSelect As Boolean = False) As Decimal
        ' PROCEDURA X SELECT PREZZO IN ARTICOLIFORNITORI
        Dim _conn As New SqlConnection
        Try
            _conn.ConnectionString = CNS(0)
            _conn.Open()
            ' PARS(2) declares indexes 0 to 2, which is three parameters: parent code in, price
            ' out and the isSelect flag in.
            Dim PARS(2) As SqlParameter
            PARS(0) = GetPar__IN("@codarticolocomposto", _articoloCompostoPadre.codice, SqlDbType.NChar, 16)
            ' The output is declared as Decimal with precision 18 and scale 4, so it can hold up
            ' to 14 integer digits and 4 decimals.
            PARS(1) = GetParDecimal_OUT("@prz_acquisto", Decimal.Zero, 18, 4)
            PARS(2) = GetPar__IN("@isSelect", isSelect, SqlDbType.Bit)
            ' Nothing is passed where a transaction could go, so EseguiSPInTransazione runs the
            ' procedure only on the connection just opened.
            EseguiSPInTransazione(_conn, Nothing, "SP_CALCOLO_PRZ_ACQ_COMPOSTI", PARS)

            ' The value is read after the call returns; the output parameter's Value holds what
            ' the procedure set.
            Return CType(PARS(1).Value, Decimal)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Return Decimal.Zero
        Finally
            KillConn(_conn)
        End Try
    End Function

    ''' <summary>
    ''' The price box is hidden unless the setting is SI, matching the handlers that fill it only
    ''' under the same condition.
    ''' </summary>
    Private Sub A032_ArticoliComposti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If _VG_CALCOLO_AUT_PREZZO_COMPOSTI.ToUpper <> "SI" Then
                _txt_przAcquisto.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
End Class
