' Search dialog that lists the rows of one table chosen by name, fills a grid from the matching
' stored procedure and, when a row is clicked, writes the picked record back into the form that
' opened it. The constructor fixes the table name, the caller, the caller mode and the kind of
' value to return. FormattaGriglia lays out the grid columns for that name. bnQuery_Click turns
' the name into a procedure through OttieniProcedura, adds parameters and fills the single
' DataTable. _gridData_MouseDown reads the clicked row and casts _chiamante to the form type that
' the mode and value kind select, using the by-code lookups further down; some of those lookups
' use a local connection and some share the _conn field.
Imports System.ComponentModel
Public Class Z010_RicercaGeneralizzata


    ''' <summary>
    ''' Built in the constructor from this form, a 1024 by 768 reference size, the title and border
    ''' sizes plus the MDI offsets, and the 558 by 414 starting size. Me_FormClosed disposes it and
    ''' sets it to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm

    Private Const NOMEFORM As String = "Z010_RicercaGeneralizzata"
    ''' <summary>
    ''' Every text key this form passes to _DG begins with these same four characters, for example
    ''' 00520001 for the window title.
    ''' </summary>
    Private Const MSGPREFX As String = "0052"

    ''' <summary>
    ''' When not Nothing this becomes MdiParent in the constructor. When Nothing, both MDI offsets
    ''' are forced to zero before they are added to the sizes passed to RidimensionamentoForm.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' The form that opened the search. _gridData_MouseDown casts it to a concrete form type chosen
    ''' by _valueToReturn and _modToOpen, so the caller has to be of the type that pair expects. A
    ''' wrong type raises InvalidCastException; the Catch reports it, and the form is left open
    ''' because Label_CloseForm is never reached.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Offsets added to the title height and border width handed to RidimensionamentoForm; zeroed
    ''' when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Holds exactly one table, named after _nomeTabella. bnQuery_Click clears and rebuilds it on
    ''' every search, so a search never appends to the rows of the previous one.
    ''' </summary>
    Private _ds As DataSet
    ''' <summary>
    ''' Replaced on each search and keeps the last command it filled from. Nothing else in this form
    ''' reads it back.
    ''' </summary>
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Created on first use by whichever method needs it first. Lookups that create their own local
    ''' connection never touch it, and that is what lets them run while a reader is still open on
    ''' _conn, as in GetArticoloFromCode.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' The key for every switch in this form: grid layout, procedure name, parameters, which
    ''' columns a click reads, and whether the click closes the form. FormattaGriglia receives the
    ''' same name, so the table-style MappingName and the DataTable name always agree.
    ''' </summary>
    Private _nomeTabella As String
    Private _filtroRicerca As String
    ''' <summary>
    ''' Mode of the caller. Together with _valueToReturn it picks the cast target and member in
    ''' _gridData_MouseDown, and any value other than General can make _btnAggiungi visible.
    ''' </summary>
    Private _modToOpen As _Enumerazioni.ModalityQuery
    ''' <summary>
    ''' Kind of value the caller expects back; it is the outer Select in _gridData_MouseDown, and a
    ''' kind with no Case goes straight to Label_CloseForm.
    ''' </summary>
    Private _valueToReturn As _Enumerazioni.ValueCallerToReturned
    ''' <summary>
    ''' Code and description of the last clicked row. Document tables update only _numeroDoc,
    ''' _tipoDoc and _dataDoc, so these two keep whatever an earlier click stored.
    ''' </summary>
    Private _codeItemSelected As String
    Private _descrizioneItemSelected As String
    ''' <summary>
    ''' Starts as an empty string, not Nothing. The IsNothing check in bnQuery_Click therefore
    ''' passes unless something sets Azienda to Nothing.
    ''' </summary>
    Private _codazienda As String = ""
    Private _codDDTInterno As String
    Private _giorno As Short
    Private _mese As Short
    Private _anno As Short
    Private _codOrdine As String
    ''' <summary>
    ''' Filled with _codOrdine and _codeItemSelected when a DDT_ORDINI_INTERNI row is clicked. CDate
    ''' converts the DATA cell.
    ''' </summary>
    Private _dataDDT As Date
    ''' <summary>
    ''' _dataInizio and _dataFine start at Date's default value, which lies below the range of
    ''' SmallDateTime, the type used to send them. The date-range searches therefore need both set
    ''' beforehand through DataInizio and DataFine.
    ''' </summary>
    Private _dataInizio As Date
    Private _dataFine As Date
    ''' <summary>
    ''' _numeroDoc, _tipoDoc and _dataDoc hold the fields of the clicked document row, and
    ''' GetIntestazioneDocumentoForResearch turns them into a DocumentoForRicerca. _numeroDoc also
    ''' carries the receipt number for the Scontrino description.
    ''' </summary>
    Private _numeroDoc As Integer
    Private _tipoDoc As String
    ''' <summary>
    ''' Kept as a String, so the DATA cell is converted to text when it is assigned and parsed back
    ''' by Date.Parse later. Both steps use the current culture.
    ''' </summary>
    Private _dataDoc As String
    Private _azDDTInterno As String
    ''' <summary>
    ''' Read only by OttieniProcedura for the ARTICOLI FIGLI table. 1 selects the search by code, 2
    ''' the search by barcode, and 0 or any other value selects the plain article list.
    ''' </summary>
    Private _tipoFiltroPerRicercaComposti As Integer = 0
    ''' <summary>
    ''' Sent with the SCONTRINI date range: the flag as a Bit and the amount as Decimal(18,2).
    ''' </summary>
    Private _abilitaScontrinoValoreFiltro As Boolean
    Private _scontrinoValoreFiltro As Decimal


#Region " CORE "


    ''' <summary>
    ''' Every step runs inside one Try, so an exception that escapes any step skips all later ones.
    ''' If it happens before the assignments below, _ds, the table name and the mode are never set,
    ''' and the first search then fails on _ds.Tables. kFiltroRicerca defaults to an empty string.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal nomeTabella As String, ByVal valueToReturned As _Enumerazioni.ValueCallerToReturned, ByVal modalita As _Enumerazioni.ModalityQuery, Optional ByVal kFiltroRicerca As String = "")

        ' The base Form constructor runs before InitializeComponent creates the designer controls
        ' that the later steps use.
        MyBase.New()


        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Runs before _nomeTabella is assigned, which is why the table name is passed as an
            ' argument rather than read from the field.
            FormattaGriglia(nomeTabella)

            'configurazione finestra
            '----------------------------------------------------------------------
            'finestra mdi
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Width 558 and height 414 are the same pair passed last to RidimensionamentoForm, so
            ' the starting size and the scaling base agree.
            With Me
                .Width = 557 + 1
                .Height = 413 + 1

                ' Keeps the font family and style and fixes the size at 8.25 points.
                .Font = New Font(.Font.FontFamily, CSng(8.25), .Font.Style)
                .Location = New Point(233, 162)
                ' Without an MDI container the offsets are zeroed here. This has to happen before
                ' the RidimensionamentoForm call below, which adds them to the title and border
                ' sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With


            '----------------------------------------------------------------------
            'inizio schermata con caratteristiche d'impostazione
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 558, 414)


            '----------------------------------------------------------------------
            'setto le immagini
            Call CaricaImmagini()


            '----------------------------------------------------------------------
            'carico i testi
            Call CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' _ds is created only here. Every later search reuses this instance and only clears
            ' its Tables collection.
            _ds = New DataSet
            _modToOpen = modalita
            _nomeTabella = nomeTabella
            _valueToReturn = valueToReturned
            _filtroRicerca = kFiltroRicerca

            ' _btnAggiungi starts hidden. It is shown outside General mode for FORNITORI and
            ' MARCHE only, and only when the caller is not itself the A040_Fornitori or
            ' A034_Marche form, compared by runtime type name.
            _btnAggiungi.Visible = False
            If Not _modToOpen = _Enumerazioni.ModalityQuery.General Then
                If _nomeTabella = "FORNITORI" Then
                    ' GetType on a Nothing caller throws, so a caller object is required whenever
                    ' the mode is not General and the table is FORNITORI or MARCHE. The Catch
                    ' below reports the exception.
                    If Not _chiamante.GetType().Name = "A040_Fornitori" Then
                        _btnAggiungi.Visible = True
                    End If
                ElseIf _nomeTabella = "MARCHE" Then
                    If Not _chiamante.GetType().Name = "A034_Marche" Then
                        _btnAggiungi.Visible = True
                    End If
                End If
            End If

        Catch ex As Exception
            ' Handlers in this form report exceptions through Msg.Err with the trace built by
            ' GestioneErrori.TraceErr instead of rethrowing them. The code that calls the
            ' constructor therefore still gets a form object after an error.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region


#Region " METODI GENERALI "

    Private Sub CaricaImmagini()

        Try

            With Me

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the window title, the prefix label and the search button caption from keys 00520001 to
    ''' 00520003. The title gets three leading spaces.
    ''' </summary>
    Private Sub CaricaTesti()

        Try

            With Me
                .Text = "   " & _DG("00520001")
                ._lblRadice.Text = _DG("00520002")
                ._bnQuery.Text = _DG("00520003")
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Disposes the scaling helper first, then calls F_Application.Clean_GC. A False result is
    ''' turned into an exception so that it is reported through the same Catch as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' The exception here exists only to route a False result into Msg.Err; nothing is
            ' retried.
            If Not F_Application.Clean_GC() Then Throw New System.Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which releases _CLSrescaleForm.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    Public Property Azienda() As String
        Get
            Return _codazienda
        End Get
        Set(ByVal Value As String)
            _codazienda = Value
        End Set
    End Property

    Public Property DDTInterno() As String
        Get
            Return _codDDTInterno
        End Get
        Set(ByVal Value As String)
            _codDDTInterno = Value
        End Set
    End Property

    ''' <summary>
    ''' Giorno, Mese and Anno are plain Short stores with no range check.
    ''' </summary>
    Public Property Giorno() As Short
        Get
            Return _giorno
        End Get
        Set(ByVal Value As Short)
            _giorno = Value
        End Set
    End Property

    Public Property Mese() As Short
        Get
            Return _mese
        End Get
        Set(ByVal Value As Short)
            _mese = Value
        End Set
    End Property

    Public Property Anno() As Short
        Get
            Return _anno
        End Get
        Set(ByVal Value As Short)
            _anno = Value
        End Set
    End Property

    Public Property DataInizio() As Date
        Get
            Return _dataInizio
        End Get
        Set(ByVal Value As Date)
            _dataInizio = Value
        End Set
    End Property

    Public Property azDDTInterno() As String
        Get
            Return _azDDTInterno
        End Get
        Set(ByVal value As String)
            _azDDTInterno = value
        End Set

    End Property
    Public Property DataFine() As Date
        Get
            Return _dataFine
        End Get
        Set(ByVal Value As Date)
            _dataFine = Value
        End Set
    End Property

    ''' <summary>
    ''' OttieniProcedura reads this only when the table is ARTICOLI FIGLI, at the moment the search
    ''' runs. It has to be set before the search button is pressed.
    ''' </summary>
    Public Property TipoFiltroPerRicercaComposti() As Integer
        Get
            Return _tipoFiltroPerRicercaComposti
        End Get
        Set(ByVal Value As Integer)
            _tipoFiltroPerRicercaComposti = Value
        End Set
    End Property
    ''' <summary>
    ''' Only the SCONTRINI search reads this flag. It goes to the procedure as a Bit next to the
    ''' amount below.
    ''' </summary>
    Public Property abilitaScontrinoValoreFiltro() As Boolean
        Get
            Return _abilitaScontrinoValoreFiltro
        End Get
        Set(ByVal Value As Boolean)
            _abilitaScontrinoValoreFiltro = Value
        End Set
    End Property
    ''' <summary>
    ''' Sent as Decimal with precision 18 and scale 2, and only together with the flag above.
    ''' </summary>
    Public Property scontrinoValoreFiltro() As Decimal
        Get
            Return _scontrinoValoreFiltro
        End Get
        Set(ByVal Value As Decimal)
            _scontrinoValoreFiltro = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds one DataGridTableStyle whose MappingName is the table name, so it applies to the
    ''' DataTable that bnQuery_Click names the same way. Each branch adds read-only text columns for
    ''' that table's procedure. Columns the procedure returns but that have no style here are not
    ''' shown, yet they stay in the DataTable and _gridData_MouseDown can read them. Widths are in
    ''' pixels.
    ''' </summary>
    Private Sub FormattaGriglia(ByVal NT As String)
        Dim stile As DataGridTableStyle
        Try

            stile = New DataGridTableStyle
            With stile
                .MappingName = NT
                ' The shared style is applied to the table style before any column is added, so
                ' per-column settings come only from AddCol.
                Call GestioneColoriApplicativo.StileGrigliaGeneralizzato(stile)
            End With

            If NT = "ORDINIRICEVUTI" Then

                ' Orders received: code, number, company and date. _gridData_MouseDown reads back
                ' only CODORDINE.
                AddCol(stile, 150, "CODORDINE", _DG("00520543"))
                AddCol(stile, 100, "NUMEROORDINE", _DG("00520544"))
                AddCol(stile, 100, "CODAZIENDA", _DG("00520545"))
                AddCol(stile, 120, "DATAORDINE", _DG("00520546"))

            ElseIf NT = "DDT_ORDINI_INTERNI" Then

                ' Internal DDT: the click stores CODDDT, CODORDINE and DATA.
                AddCol(stile, 150, "CODDDT", _DG("00520547"))
                AddCol(stile, 150, "CODORDINE", _DG("00520548"))
                AddCol(stile, 120, "DATA", _DG("00520549"))

            ElseIf NT = "DDT_EMESSI" Or NT = "FATTURE_EMESSE" Or NT = "RICEVUTE" Or NT = "U88_PATENTINO" Or NT = "VENDITECARTEVALORI" Or NT = "CORRISPETTIVONONRISCOSSO" Or NT = "SCONTRINOPARLANTE" Or NT = "ATTESTATI EMESSI" Then

                ' All eight document tables share the NUMERO, DOCTYPE and DATA layout. The
                ' document branch of _gridData_MouseDown reads the same three names for seven of
                ' them; CORRISPETTIVONONRISCOSSO falls through to its final branch.
                AddCol(stile, 100, "NUMERO", _DG("00520550"))
                AddCol(stile, 245, "DOCTYPE", _DG("00520551"))
                AddCol(stile, 120, "DATA", _DG("00520552"))

            ElseIf NT = "SCONTRINI" Then

                ' Receipts show their CODICE column at full width, unlike the article tables. The
                ' click stores both CODICE and NUMERO.
                AddCol(stile, 130, "CODICE", _DG("00520553"))
                AddCol(stile, 130, "NUMERO", _DG("00520554"))
                AddCol(stile, 130, "DATA", _DG("00520555"))
                AddCol(stile, 130, "POSTAZIONE", _DG("00520556"))

            ElseIf NT = "ARTICOLI" Or NT = "ARTICOLI FIGLI" Then

                ' A width of 0 hides CODICE but keeps it mapped, so the click handler can still
                ' read the code. Its header text comes from GetDescColonnaCodice.
                AddCol(stile, 0, "CODICE", GetDescColonnaCodice(NT))
                AddCol(stile, 65, "CODFOR", _DG("00520560"))
                AddCol(stile, 285, "DENOMINAZIONE", _DG("00520561"))
                AddCol(stile, 115, "BARCODE", _DG("00520562"))

            ElseIf NT = "ARTICOLI_EDICOLA" Then

                ' This header is the literal word DATA, not a keyed text. The click reads
                ' CODICEINFORETE and TITOLO, and CODICEINFORETE has no column here.
                AddCol(stile, 100, "DATAPUBBLICAZIONE", "DATA")
                AddCol(stile, 230, "TITOLO", _DG("00520563"))
                AddCol(stile, 80, "BARCODE", _DG("00520564"))
                AddCol(stile, 55, "BARCODEUSCITA", _DG("00520565"))

            ElseIf NT = "PRODOTTI" Then

                ' PRODOTTI shows no CODICE column. The click still reads CODICE and Denominazione
                ' from the DataTable, so the procedure has to return them.
                AddCol(stile, 65, "CODFOR", _DG("00520566"))
                AddCol(stile, 230, "DENOMINAZIONE", _DG("00520567"))
                AddCol(stile, 80, "BARCODE", _DG("00520568"))
                AddCol(stile, 55, "BARCODEUSCITA", _DG("00520569"))

            ElseIf NT = "ARTICOLIFORNITORI" Then

                ' ARTICOLIFORNITORI hides CODICE the same way as ARTICOLI.
                AddCol(stile, 0, "CODICE", GetDescColonnaCodice(NT))
                AddCol(stile, 105, "CODFOR", _DG("00520570"))
                AddCol(stile, 380, "DENOMINAZIONE", _DG("00520571"))

            ElseIf NT = "FORNITORI" Then

                ' Suppliers add NOMEBREVE. This is the table for which _btnAggiungi can open
                ' A040_Fornitori.
                AddCol(stile, 105, "CODICE", GetDescColonnaCodice(NT))
                AddCol(stile, 235, "DENOMINAZIONE", _DG("00520541"))
                AddCol(stile, 250, "NOMEBREVE", _DG("00520542"))

            Else

                ' Any other name, including CATEGORIE, CLIENTI or MARCHE, gets CODICE and
                ' DENOMINAZIONE. A name unknown to GetDescColonnaCodice gets an empty CODICE
                ' header.
                AddCol(stile, 105, "CODICE", GetDescColonnaCodice(NT))
                AddCol(stile, 380, "DENOMINAZIONE", _DG("00520541"))

            End If

            ' Clearing first leaves the grid with exactly one style, the one just built.
            _gridData.TableStyles.Clear()
            _gridData.TableStyles.Add(stile)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The style is passed ByRef, but only its GridColumnStyles collection changes. Columns appear
    ''' in the order of the calls, and ReadOnly stops editing in the grid.
    ''' </summary>
    Private Sub AddCol(ByRef stile As DataGridTableStyle, ByVal larghezzaColonna As Integer, ByVal nomeMapping As String, ByVal testoVisualizzato As String)
        Dim cs As DataGridTextBoxColumn
        Try

            cs = New DataGridTextBoxColumn
            With cs
                .MappingName = nomeMapping
                .HeaderText = testoVisualizzato
                .Width = larghezzaColonna
                .ReadOnly = True
            End With
            stile.GridColumnStyles.Add(cs)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a table name to the text key for the CODICE header. Names must match exactly, case and
    ''' spaces included, and any other name returns an empty string.
    ''' </summary>
    Private Function GetDescColonnaCodice(ByVal NT As String) As String

        Select Case NT
            Case "ARTICOLI"
                Return _DG("00520503")
            Case "ARTICOLIFORNITORI"
                Return _DG("00520504")
            Case "ARTICOLI_FORNITORI"
                Return _DG("00520505")
            Case "CATEGORIE"
                Return _DG("00520506")
            Case "GRUPPI"
                Return _DG("00520507")
            Case "FORNITORI"
                Return _DG("00520508")
            Case "MARCHE"
                Return _DG("00520509")
            Case "BARCODES"
                Return _DG("00520510")
            Case "CONFEZIONI"
                Return _DG("00520511")
            Case "VETTORI"
                Return _DG("00520512")
            Case "CLIENTI"
                Return _DG("00520513")
            Case "TURNI"
                Return _DG("00520514")
            Case "BANCHE"
                Return _DG("00520515")
            Case "AGENZIE"
                Return _DG("00520516")
            Case "VALUTE"
                Return _DG("00520517")
            Case "LISTINI"
                Return _DG("00520518") 'in pratica nome breve
            Case "SETTORI"
                Return _DG("00520520")
            Case "POSTAZIONI"
                Return _DG("00520521")
            Case "OPERATORI"
                Return _DG("00520522")
            Case "REPARTI"
                Return _DG("00520523")
            Case "ALIQUOTE"
                Return _DG("00520524") 'in pratica nome breve
            Case "SCONTRINI"
                Return _DG("00520525") 'in pratica nome breve
            Case "ARTICOLI_EDICOLA"
                Return _DG("00520526")
            Case "PRODOTTI"
                Return _DG("00520527")
            Case "CLIENTI CON GENERICO"
                Return _DG("00520528")
            Case "ARTICOLI COMPOSTI"
                Return _DG("00520529")
            Case "ARTICOLI FIGLI"
                Return _DG("00520530")
            Case "COMUNI"
                Return _DG("00520531")
            Case "PAGAMENTI"
                Return _DG("00520521") 'in pratica nome breve
            Case Else
                Return ""
        End Select

    End Function

#End Region

#Region " Struct "

    ''' <summary>
    ''' Code and description pair that GetFullAliquotaByCode fills and _gridData_MouseDown reads for
    ''' the AliquotaIva case.
    ''' </summary>
    Public Structure Aliquota
        Dim codice As String
        Dim denominazione As String
    End Structure

#End Region

#Region " GESTIONE MOUSE "


    ''' <summary>
    ''' Enter is the only key handled here; every other key reaches the TextBox as usual.
    ''' </summary>
    Private Sub _txtRadice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtRadice.KeyPress
        ' Enter comes as ControlChars.Cr. Marking it handled keeps the single-line TextBox from processing the
        ' key, and the search runs exactly as from the button.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            bnQuery_Click(Me._bnQuery, New System.EventArgs)
        End If
    End Sub

    Private Sub bnQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnQuery.Click

        Dim cmd As SqlClient.SqlCommand
        Dim ris As Short
        Dim findata As A134_DocumentisticaDatiRicerca

        Try

            ris = 0
            'pulisco dataset e datatable
            _ds.Tables.Clear()
            ' The new table is named after _nomeTabella. That lets Fill target it by name and lets
            ' the grid apply the table style whose MappingName is the same name.
            _ds.Tables.Add(New DataTable(_nomeTabella))

            'creo e apro connessione se non esisteva
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            ' Setting ConnectionString on an open SqlConnection throws, so _conn must be closed
            ' whenever a method that shares it starts. Every method here that opens _conn ends
            ' with GestioneDB.KillConn(_conn). None of them may be called while another one still has a
            ' reader open on _conn.
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            'comando
            cmd = _conn.CreateCommand
            With cmd
                .CommandType = CommandType.StoredProcedure
                ' OttieniProcedura can add @filtro to cmd itself. For ARTICOLI_FORNITORI the
                ' command therefore carries @filtro first and then @prefx from the branch below.
                ' An empty procedure name is not in the excluded list, so it also takes the @prefx
                ' branch.
                .CommandText = OttieniProcedura(cmd)

                'assegno parametro solo nel caso di procedure di RICERCA ANAGRAFICHE
                If Not (.CommandText.Equals("SP_SELECT_ORDINIRICEVUTI_BY_AZIENDA_DATE") _
                    Or .CommandText.Equals("SP_SELECT_DDT_ORDINI_INTERNI") _
                    Or .CommandText.Equals("SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE") _
                    Or .CommandText.Equals("SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE") _
                    Or .CommandText.Equals("SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE") _
                    Or .CommandText.Equals("SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE") _
                    Or .CommandText.Equals("SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE") _
                    Or .CommandText.Equals("SP_SELECT_SCONTRINI_BY_RANGE") _
                    Or .CommandText.Equals("SP_SELECT_PRODOTTI_CON_EDICOLA") _
                    Or .CommandText.Equals("SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE") _
                    ) Then
                    ' Example: table CATEGORIE gives SP_SELECT_CATEGORIE, which is not in the
                    ' list, so it gets @prefx as NVarChar(100) holding the text in _txtRadice, an
                    ' empty box included.
                    AddParameter(cmd, "@prefx", ParameterDirection.Input, _txtRadice.Text, SqlDbType.NVarChar, 100)
                ElseIf .CommandText.Equals("SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE") _
                       Or .CommandText.Equals("SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE") _
                       Or .CommandText.Equals("SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE") _
                       Or .CommandText.Equals("SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE") _
                       Or .CommandText.Equals("SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE") _
                       Or .CommandText.Equals("SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE") Then

                    ' The dialog opens on every search of these six procedures, before the query
                    ' runs, and receives this form as its caller. Whatever Azienda, DataInizio and
                    ' DataFine hold after ShowDialog returns becomes the three parameters.
                    findata = New A134_DocumentisticaDatiRicerca(Me, Nothing, 0, 0, Me)
                    With findata
                        .ShowDialog(Me)
                    End With

                    ' Leaving here still runs the Finally, so _conn is released. The freshly added
                    ' table stays empty and the grid is not rebound to it.
                    If IsNothing(_codazienda) Then Exit Sub
                    AddParameter(cmd, "@codazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dataInizio, SqlDbType.SmallDateTime, 0)
                    AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dataFine, SqlDbType.SmallDateTime, 0)
                ElseIf .CommandText.Equals("SP_SELECT_SCONTRINI_BY_RANGE") Then
                    ' No dialog runs for receipts. The dates and the value filter come from the
                    ' public properties set by the caller before the search.
                    AddParameter(cmd, "@dataInizio", ParameterDirection.Input, _dataInizio, SqlDbType.SmallDateTime, 0)
                    AddParameter(cmd, "@dataFine", ParameterDirection.Input, _dataFine, SqlDbType.SmallDateTime, 0)
                    AddParameter(cmd, "@abilitaFiltroValore", ParameterDirection.Input, CType(_abilitaScontrinoValoreFiltro, Object), SqlDbType.Bit, 0)
                    AddParameterDEC(cmd, "@filtroValore", ParameterDirection.Input, CType(_scontrinoValoreFiltro, Object), SqlDbType.Decimal, 18, 2)
                ElseIf .CommandText.Equals("SP_SELECT_PRODOTTI_CON_EDICOLA") Then
                    ' PRODOTTI is in the excluded list, so it gets its @prefx here, together with
                    ' @codazienda.
                    AddParameter(cmd, "@prefx", ParameterDirection.Input, _txtRadice.Text, SqlDbType.NVarChar, 100)
                    AddParameter(cmd, "@codazienda", ParameterDirection.Input, _codazienda, SqlDbType.NChar, 3)
                End If

            End With

            'data adapter
            _da = New SqlClient.SqlDataAdapter(cmd)
            'eseguo
            _da.Fill(_ds, _nomeTabella)
            'assegno
            _gridData.DataSource = _ds.Tables(_nomeTabella)


        Catch ex As Exception
            ' A SQL or conversion error ends here. The grid is rebound only after a successful
            ' Fill, so it keeps showing its previous source.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on every exit path, the early Exit Sub included, so the next method that sets
            ' ConnectionString on _conn finds it closed.
            Call GestioneDB.KillConn(_conn)
        End Try

    End Sub

    Private Function OttieniProcedura(ByRef pcmd As SqlClient.SqlCommand) As String

        Select Case _nomeTabella
            Case "ARTICOLI"
                Return "SP_SELECT_ARTICOLI"
            Case "ARTICOLIFORNITORI"
                ' ARTICOLIFORNITORI uses the PRODOTTI procedure, while PRODOTTI itself uses
                ' SP_SELECT_PRODOTTI_CON_EDICOLA.
                Return "SP_SELECT_PRODOTTI"
            Case "ARTICOLI_FORNITORI"
                ' ToString on a String returns the same text. The filter is the one given to the
                ' constructor, not the search box.
                AddParameter(pcmd, "@filtro", ParameterDirection.Input, _filtroRicerca.ToString(), SqlDbType.NVarChar, 100)
                Return "SP_SELECT_ARTICOLI_BYFORNITORE"
            Case "CATEGORIE"
                Return "SP_SELECT_CATEGORIE"
            Case "GRUPPI"
                Return "SP_SELECT_GRUPPI"
            Case "FORNITORI"
                Return "SP_SELECT_FORNITORI"
            Case "MARCHE"
                Return "SP_SELECT_MARCHE"
            Case "BARCODES"
                ' The barcode filter is sent as NChar(16), a fixed-length type, unlike the
                ' NVarChar(100) used for ARTICOLI_FORNITORI.
                AddParameter(pcmd, "@filtro", ParameterDirection.Input, _filtroRicerca.ToString(), SqlDbType.NChar, 16)
                Return "SP_SELECT_CODICIABARRE"
            Case "SETTORI"
                Return "SP_SELECT_SETTORI"
            Case "CONFEZIONI"
                Return "SP_SELECT_CONFEZIONI"
            Case "VETTORI"
                Return "SP_SELECT_VETTORI"
            Case "OPERATORI"
                Return "SP_SELECT_OPERATORI"
            Case "TIPOLOGIEOPERATORI"
                Return "SP_SELECT_TIPOLOGIEOPERATORI"
            Case "CLIENTI"
                Return "SP_SELECT_CLIENTI"
            Case "TIPOLOGIECLIENTI"
                Return "SP_SELECT_TIPOLOGIECLIENTI"
            Case "TURNI"
                Return "SP_SELECT_TURNI"
            Case "VALUTE"
                Return "SP_SELECT_DIVISE"
            Case "LISTINI"
                Return "SP_SELECT_LISTINO"
            Case "PAGAMENTI"
                Return "SP_SELECT_TIPOLOGIEPAGAMENTI"
            Case "ORDINIRICEVUTI"
                ' This and the other BY_AZIENDA_DATE and BY_RANGE names are the ones bnQuery_Click
                ' checks to choose its parameter branch, so renaming a procedure here also means
                ' changing that list.
                Return "SP_SELECT_ORDINIRICEVUTI_BY_AZIENDA_DATE"
            Case "POSTAZIONI"
                Return "SP_SELECT_POSTAZIONI"
            Case "ALIQUOTE"
                Return "SP_SELECT_ALIQUOTE"
            Case "DDT_ORDINI_INTERNI"
                Return "SP_SELECT_DDT_ORDINI_INTERNI"

            Case "CORRISPETTIVONONRISCOSSO"
                Return ""
            Case "DDT_EMESSI"
                Return "SP_SELECT_DDT_EMESSI_BY_AZIENDA_DATE"
            Case "FATTURE_EMESSE"
                Return "SP_SELECT_FATTURE_EMESSE_BY_AZIENDA_DATE"
            Case "RICEVUTE"
                Return "SP_SELECT_RICEVUTEFISCALI_BY_AZIENDA_DATE"
            Case "SCONTRINOPARLANTE"
                Return ""
            Case "U88_PATENTINO"
                Return "SP_SELECT_U88PATENTINO_BY_AZIENDA_DATE"
            Case "VENDITECARTEVALORI"
                Return "SP_SELECT_VENDITECARTEVALORI_BY_AZIENDA_DATE"
            Case "EMITTENTIBUONIPASTO"
                Return "SP_SELECT_EMITTENTIBUONIPASTO"
            Case "REPARTI"
                Return "SP_SELECT_REPARTI"
            Case "SCONTRINI"
                ' Receipts are searched by date range and value filter only; the search box text
                ' is not sent for them.
                Return "SP_SELECT_SCONTRINI_BY_RANGE"
            Case "ARTICOLI_EDICOLA"
                Return "SP_SELECT_ARTICOLI_EDICOLA"
            Case "PRODOTTI"
                Return "SP_SELECT_PRODOTTI_CON_EDICOLA"
            Case "CLIENTI CON GENERICO"
                Return "SP_SELECT_CLIENTI_CON_GENERICO"
            Case "ATTESTATI EMESSI"
                Return "SP_SELECT_ATTESTATI_EMESSI_BY_AZIENDA_DATE"
            Case "ARTICOLI COMPOSTI"
                Return "SP_SELECT_ARTICOLI_COMPOSTI"
            Case "ARTICOLI FIGLI"
                ' Example: TipoFiltroPerRicercaComposti = 2 gives
                ' SP_SELECT_ARTICOLIFIGLI_BYBARCODE. 0, or any value other than 1 and 2, gives the
                ' plain article list.
                Select Case _tipoFiltroPerRicercaComposti
                    Case 0
                        Return "SP_SELECT_ARTICOLI"
                    Case 1
                        Return "SP_SELECT_ARTICOLIFIGLI_BYCODE"
                    Case 2
                        Return "SP_SELECT_ARTICOLIFIGLI_BYBARCODE"
                    Case Else
                        Return "SP_SELECT_ARTICOLI"
                End Select
            Case "COMUNI"
                Return "SP_SELECT_COMUNI"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Opens the master-data form for the current table as a modal dialog, with this form as its
    ''' caller. For any table other than FORNITORI and MARCHE frm stays Nothing and nothing opens.
    ''' The grid is not refreshed afterwards, so a new record shows only after another search.
    ''' </summary>
    Private Sub _btnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungi.Click

        Try
            Dim frm As Form = Nothing

            If Me._nomeTabella.Equals("FORNITORI") Then
                frm = New A040_Fornitori(Me, Nothing, 0, 0)
            ElseIf Me._nomeTabella.Equals("MARCHE") Then
                frm = New A034_Marche(Me, Nothing, 0, 0)
            End If

            If Not IsNothing(frm) Then
                ' ShowDialog blocks until the master-data form closes, so this search stays behind
                ' it and cannot be used meanwhile.
                Call frm.ShowDialog(Me)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on every mouse press over the grid, not only on a double click. It copies the clicked
    ''' row's fields according to _nomeTabella, pushes a value into the caller chosen by
    ''' _valueToReturn and _modToOpen, then closes the form unless the table is one of the DDT or
    ''' document tables. A press outside any data column returns at once. A press on a column header
    ''' has row -1, skips the row logic, and still reaches Label_CloseForm, which closes the form.
    ''' </summary>
    Private Sub _gridData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseDown

        Dim hti As DataGrid.HitTestInfo
        Dim singleClick As Boolean
        Dim righe As Integer
        Dim i As Integer
        Dim dt As DataTable

        ' Each rs variable is a local result filled only in its own branch. Statistics and print
        ' callers receive it through their BufferRicerca property.
        Dim rsFor As _Strutture.RisultatiRicercaGenerica

        Dim rsCat As _Strutture.RisultatiRicercaGenerica
        Dim rsGru As _Strutture.RisultatiRicercaGenerica
        Dim rsMar As _Strutture.RisultatiRicercaGenerica
        Dim rsSet As _Strutture.RisultatiRicercaGenerica
        Dim rsArt As _Strutture.RisultatiRicercaGenerica
        Dim rsCmb As _Strutture.ConfezioneQuantita
        Dim rsTpg As _Strutture.RisultatiRicercaGenerica
        Dim rsPos As _Strutture.RisultatiRicercaGenerica 'utilizzata per le colonne di ritorno delle postazioni
        Dim rsCli As _Strutture.RisultatiRicercaGenerica
        Dim rsOpe As _Strutture.RisultatiRicercaGenerica
        Dim rsTur As _Strutture.RisultatiRicercaGenerica
        Dim rsTcl As _Strutture.RisultatiRicercaGenerica
        Dim rsAli As _Strutture.RisultatiRicercaGenerica
        Dim rsSct As _Strutture.RisultatiRicercaGenerica
        Dim rsEmoB As _Strutture.RisultatiRicercaGenerica 'rimasto vecchio per rilascio retail5.2
        Dim rsArE As _Strutture.RisultatiRicercaGenerica
        Dim rsPed As _Strutture.RisultatiRicercaGenerica

        Try
            hti = _gridData.HitTest(e.X, e.Y)
            singleClick = False
            ' A row-header press has Column -1. Row selection through the header is therefore left
            ' to _gridData_MouseUp and never returns a value.
            If hti.Column = -1 Then Exit Sub
            i = hti.Row
            ' The type is compared by full name, so a DataSource of any other type skips the row
            ' logic and goes straight to closing. A Nothing DataSource throws on GetType and is
            ' reported by the Catch.
            If _gridData.DataSource.GetType.ToString() = "System.Data.DataTable" Then
                dt = CType(_gridData.DataSource, DataTable)
                righe = dt.Rows.Count
                If righe > 1 Then
                    singleClick = True
                End If

                ' Keeps out the header row (-1) and any index past the filled rows. VB's And
                ' evaluates both sides, which is harmless here.
                If i > -1 And i < righe Then
                    If _nomeTabella.Equals("ORDINIRICEVUTI") Then
                        _codeItemSelected = dt.Rows(i).Item("CODORDINE")
                    ElseIf _nomeTabella.Equals("DDT_ORDINI_INTERNI") Then
                        _codeItemSelected = dt.Rows(i).Item("CODDDT")
                        _codOrdine = dt.Rows(i).Item("CODORDINE")
                        ' CDate converts the DATA cell. A DBNull there throws, the Catch reports
                        ' it, and the form stays open.
                        _dataDDT = CDate(dt.Rows(i).Item("DATA"))
                    ElseIf _nomeTabella.Equals("DDT_EMESSI") Or _nomeTabella.Equals("FATTURE_EMESSE") Or _nomeTabella.Equals("RICEVUTE") Or _nomeTabella.Equals("U88_PATENTINO") Or _nomeTabella.Equals("VENDITECARTEVALORI") Or _nomeTabella.Equals("SCONTRINOPARLANTE") Or _nomeTabella.Equals("ATTESTATI EMESSI") Then
                        ' These tables keep only the document fields. _dataDoc is a String, so the
                        ' DATA cell is turned into text here in the current culture, and
                        ' GetIntestazioneDocumentoForResearch parses it back.
                        _numeroDoc = dt.Rows(i).Item("NUMERO")
                        _tipoDoc = dt.Rows(i).Item("DOCTYPE")
                        _dataDoc = dt.Rows(i).Item("DATA")
                    ElseIf _nomeTabella.Equals("SCONTRINI") Then
                        _codeItemSelected = dt.Rows(i).Item("CODICE")
                        ' NUMERO is stored only so the Scontrino case can build its description
                        ' from it.
                        _numeroDoc = dt.Rows(i).Item("NUMERO") 'lo memorizzo non disponibile in retail
                    ElseIf _nomeTabella.Equals("ARTICOLI_EDICOLA") Then
                        ' CODICEINFORETE has no grid column but is still in the DataTable, so it
                        ' can be read. ToString turns a DBNull into an empty string instead of
                        ' throwing.
                        _codeItemSelected = dt.Rows(i).Item("CODICEINFORETE").ToString
                        _descrizioneItemSelected = dt.Rows(i).Item("TITOLO")
                    Else
                        ' DataColumnCollection lookup falls back to a case-insensitive match, so
                        ' "Denominazione" finds a DENOMINAZIONE column. Every table without its
                        ' own branch above has to return both columns, or this line throws into
                        ' the Catch.
                        _codeItemSelected = dt.Rows(i).Item("CODICE")
                        _descrizioneItemSelected = dt.Rows(i).Item("Denominazione")
                    End If

                    With Me
                        ' The pair of _valueToReturn and _modToOpen selects both the cast target
                        ' and the member written. A pair with no branch writes nothing and the
                        ' form still closes below; Case Else jumps to the same label directly.
                        Select Case _valueToReturn

                            Case _Enumerazioni.ValueCallerToReturned.Categoria
                                If _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    ' The article form gets the category name, then its agio type
                                    ' and value, which GetAgioForCategoriaByCode writes back
                                    ' through ByRef arguments that start at 0.
                                    CType(._chiamante, A030_ArticoliAnagrafica).Categoria = _descrizioneItemSelected

                                    'recupero tipo agio e agio in caso :)
                                    Dim tipoagio As Byte = 0
                                    Dim agio As Double = 0
                                    GetAgioForCategoriaByCode(_codeItemSelected, tipoagio, agio)
                                    CType(._chiamante, A030_ArticoliAnagrafica).TipoAgio = tipoagio
                                    CType(._chiamante, A030_ArticoliAnagrafica).Agio = agio

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then

                                    ' GetFullCategoriaByCode runs once per field, so two queries
                                    ' read the same category. Codice comes from the argument, not
                                    ' from the row.
                                    rsCat.Codice = GetFullCategoriaByCode(_codeItemSelected).Codice
                                    rsCat.Descrizione = GetFullCategoriaByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsCat

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then

                                    rsCat.Codice = GetFullCategoriaByCode(_codeItemSelected).Codice
                                    rsCat.Descrizione = GetFullCategoriaByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsCat

                                End If

                            ' The article form gets only the group name. Statistics and print
                            ' callers get code and description from two lookups.
                            Case _Enumerazioni.ValueCallerToReturned.GruppoMerceologico
                                If _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    CType(._chiamante, A030_ArticoliAnagrafica).GruppoMerceologico = _descrizioneItemSelected

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then

                                    rsGru.Codice = GetFullGruppoByCode(_codeItemSelected).Codice
                                    rsGru.Descrizione = GetFullGruppoByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsGru

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then

                                    rsGru.Codice = GetFullGruppoByCode(_codeItemSelected).Codice
                                    rsGru.Descrizione = GetFullGruppoByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsGru

                                End If

                            ' Article, confezione, statistics and print callers get the supplier
                            ' name or a code and description pair. The supplier form itself
                            ' receives the full record from GetFullFornitoreByCode.
                            Case _Enumerazioni.ValueCallerToReturned.Fornitore
                                If _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    CType(._chiamante, A030_ArticoliAnagrafica).Fornitore = _descrizioneItemSelected

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.FornitoriForm Then
                                    CType(._chiamante, A040_Fornitori).Fornitore = GetFullFornitoreByCode(_codeItemSelected)

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.ConfezioneForm Then
                                    CType(._chiamante, A027_Confezioni).Fornitore = _descrizioneItemSelected

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then

                                    rsFor.Codice = GetFullFornitoreByCode(_codeItemSelected).Codice
                                    rsFor.Descrizione = GetFullFornitoreByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsFor

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then

                                    rsFor.Codice = GetFullFornitoreByCode(_codeItemSelected).Codice
                                    rsFor.Descrizione = GetFullFornitoreByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsFor

                                End If

                            ' Statistics and print callers get the brand straight from the grid,
                            ' with no lookup.
                            Case _Enumerazioni.ValueCallerToReturned.Marca
                                If _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    CType(._chiamante, A030_ArticoliAnagrafica).Marca = _descrizioneItemSelected

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then

                                    rsMar.Codice = _codeItemSelected
                                    rsMar.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsMar

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then

                                    rsMar.Codice = _codeItemSelected
                                    rsMar.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsMar

                                Else

                                    ' Any mode not listed above, General included, treats the
                                    ' caller as A034_Marche and hands it the full brand record.
                                    CType(._chiamante, A034_Marche).Marca = GetFullMarcaByCode(_codeItemSelected)

                                End If

                            ' Each mode casts the caller to a different form: article master data,
                            ' stock, statistics, prints, article copy, free sale or price lists.
                            Case _Enumerazioni.ValueCallerToReturned.Articolo
                                If _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    ' Only this path enables the caller's _bnQta and
                                    ' _bnArtFornitore buttons after the article is loaded.
                                    CType(._chiamante, A030_ArticoliAnagrafica).Articolo = GetArticoloFromCode(_codeItemSelected)
                                    CType(._chiamante, A030_ArticoliAnagrafica)._bnQta.Enabled = True
                                    CType(._chiamante, A030_ArticoliAnagrafica)._bnArtFornitore.Enabled = True

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.GiacenzeForm Then
                                    ' Two stock queries run one after the other on the shared
                                    ' _conn. Each ends by releasing it, which lets the second
                                    ' reopen it. Example: 12 loose and 30 in packs fill the boxes
                                    ' with 12, 30 and a total of 42, while QuantitaArticolo gets
                                    ' only the 12.
                                    Dim giacenzaArticolo As Double = GetGiacenzaArticolo(_codeItemSelected)
                                    Dim giacenzaArticoloInConfezioni As Double = GetGiacenzaArticoloInConfezioni(_codeItemSelected)

                                    CType(._chiamante, A038_Giacenze).Articolo = _codeItemSelected
                                    CType(._chiamante, A038_Giacenze)._txtQtaSingolo.Text = giacenzaArticolo
                                    CType(._chiamante, A038_Giacenze)._txtQtaInConfezioni.Text = giacenzaArticoloInConfezioni
                                    CType(._chiamante, A038_Giacenze)._txtQtaTotaleArticoli.Text = (giacenzaArticolo + giacenzaArticoloInConfezioni).ToString
                                    CType(._chiamante, A038_Giacenze).QuantitaArticolo = giacenzaArticolo
                                    CType(._chiamante, A038_Giacenze)._lblDescrizioneArticolo.Text = _descrizioneItemSelected
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    ' Codes beginning with 1A are read as articles and all others
                                    ' as packs. A code shorter than two characters makes Substring
                                    ' throw into the Catch, and the form then stays open.
                                    If _codeItemSelected.Substring(0, 2).Equals("1A") Then
                                        rsArt.Codice = _codeItemSelected
                                        rsArt.Descrizione = GetArticoloFromCode(_codeItemSelected).Denominazione
                                        CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsArt
                                    Else
                                        rsArt.Codice = _codeItemSelected
                                        rsArt.Descrizione = GetConfezioneByCode(_codeItemSelected).Denominazione
                                        CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsArt
                                    End If
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then

                                    If _codeItemSelected.Substring(0, 2).Equals("1A") Then
                                        rsArt.Codice = _codeItemSelected
                                        rsArt.Descrizione = GetArticoloFromCode(_codeItemSelected).Denominazione
                                        CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsArt
                                    Else
                                        rsArt.Codice = _codeItemSelected
                                        rsArt.Descrizione = GetConfezioneByCode(_codeItemSelected).Denominazione
                                        CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsArt
                                    End If
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.CopiaArticolo Then
                                    ' CopiaArticolo mode gives the full article to the same
                                    ' article form as ArticoloForm mode, but through its
                                    ' CopiaArticolo property.
                                    CType(._chiamante, A030_ArticoliAnagrafica).CopiaArticolo = GetArticoloFromCode(_codeItemSelected)
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.VenditaLiberaReparti Then
                                    ' The free-sale form receives only the code; it does its own
                                    ' lookup.
                                    CType(._chiamante, A017_VenditaLibera).articoloRicercato = _codeItemSelected
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.ListiniForm Then
                                    CType(._chiamante, A022_Listini).Articolo = GetArticoloFromCode(_codeItemSelected)
                                End If

                            ' The barcode is the code itself: the article form receives it through
                            ' Barre, and the pack form gets it written into the Text of its Barre
                            ' control.
                            Case _Enumerazioni.ValueCallerToReturned.CodiceABarre
                                If _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    CType(._chiamante, A030_ArticoliAnagrafica).Barre = _codeItemSelected
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.ConfezioneForm Then
                                    CType(._chiamante, A027_Confezioni).Barre.Text = _codeItemSelected
                                End If

                            Case _Enumerazioni.ValueCallerToReturned.Settore
                                ' General mode does nothing for sectors. Only statistics and print
                                ' callers receive a value.
                                If _modToOpen = _Enumerazioni.ModalityQuery.General Then
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then

                                    rsSet.Codice = GetFullSettoreByCode(_codeItemSelected).Codice
                                    rsSet.Descrizione = GetFullSettoreByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsSet

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then

                                    rsSet.Codice = GetFullSettoreByCode(_codeItemSelected).Codice
                                    rsSet.Descrizione = GetFullSettoreByCode(_codeItemSelected).Denominazione
                                    CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsSet

                                End If

                            ' General mode treats the caller as A061_Pagamenti. Statistics mode
                            ' makes two full lookups, one per field.
                            Case _Enumerazioni.ValueCallerToReturned.TipologiePagamenti
                                If _modToOpen = _Enumerazioni.ModalityQuery.General Then
                                    CType(._chiamante, A061_Pagamenti).TipologiePagamenti = GetFullTipologiaPagamentoByCode(_codeItemSelected)
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsTpg.Codice = GetFullTipologiaPagamentoByCode(_codeItemSelected).codice
                                    rsTpg.Descrizione = GetFullTipologiaPagamentoByCode(_codeItemSelected).denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsTpg
                                End If

                            Case _Enumerazioni.ValueCallerToReturned.Vettore
                                ' Vettore ignores the mode: the caller is always treated as
                                ' A044_Vettori.
                                CType(._chiamante, A044_Vettori).Vettore = GetFullVettoreByCode(_codeItemSelected)

                            ' General mode casts to A041_Clienti and statistics mode takes code
                            ' and description from the grid. FatturaDifferitaForm writes nothing,
                            ' though the form still closes.
                            Case _Enumerazioni.ValueCallerToReturned.Cliente
                                If _modToOpen = _Enumerazioni.ModalityQuery.General Then
                                    CType(._chiamante, A041_Clienti).Cliente = getfullclientebycode(_codeItemSelected)
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsCli.Codice = _codeItemSelected
                                    rsCli.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsCli
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.FatturaDifferitaForm Then
                                    '25082 - Inserimento della scelta del cliente nella fatturazione "Differita" 
                                    '; altrimenti c'è uno stramaledetto Bug
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampaFidelity Then
                                    ' The fidelity-card printing form gets the full client record,
                                    ' the same lookup General mode uses.
                                    CType(._chiamante, A084_StampaCards).Cliente = getfullclientebycode(_codeItemSelected)
                                End If

                            ' Operatore in ArticoloForm mode still casts the caller to
                            ' A023_Operatori and sets only its _txtArticolo text to the article
                            ' description.
                            Case _Enumerazioni.ValueCallerToReturned.Operatore
                                If _modToOpen = _Enumerazioni.ModalityQuery.General Then
                                    CType(._chiamante, A023_Operatori).Operatore = GetFullOperatoreByCode(_codeItemSelected)
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    CType(._chiamante, A023_Operatori)._txtArticolo.Text = GetArticoloFromCode(_codeItemSelected).Denominazione
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsOpe.Codice = _codeItemSelected
                                    rsOpe.Descrizione = GetFullOperatoreByCode(_codeItemSelected).denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsOpe
                                End If

                            ' Only statistics callers get a shift; code and description come from
                            ' the grid with no lookup.
                            Case _Enumerazioni.ValueCallerToReturned.Turno
                                If _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsTur.Codice = _codeItemSelected
                                    rsTur.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsTur
                                End If

                            ' ArticoloForm gets only code, description and quantity through
                            ' GetQuantitaForConfezioneByCode. Listini gets the wider Confezione
                            ' record, and any other mode casts to A027_Confezioni.
                            Case _Enumerazioni.ValueCallerToReturned.Confezione
                                If _modToOpen = _Enumerazioni.ModalityQuery.ArticoloForm Then
                                    rsCmb = GetQuantitaForConfezioneByCode(_codeItemSelected)
                                    CType(._chiamante, A030_ArticoliAnagrafica).Confezione = rsCmb
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.ListiniForm Then
                                    CType(._chiamante, A022_Listini).Confezione = GetConfezioneByCode(_codeItemSelected)
                                Else
                                    CType(._chiamante, A027_Confezioni).Confezione = GetConfezioneByCode(_codeItemSelected)
                                End If

                            Case _Enumerazioni.ValueCallerToReturned.Tipologiaoperatore
                                ' The record comes from Operatore.GETFULL_tipologiaOperatore
                                ' rather than a lookup in this form, and the caller is always
                                ' treated as A024_TipologieOperatori.
                                CType(._chiamante, A024_TipologieOperatori).tipologiaoperatore = Operatore.GETFULL_tipologiaOperatore(_codeItemSelected)

                            ' Only statistics callers receive a client type; both fields come from
                            ' the grid.
                            Case _Enumerazioni.ValueCallerToReturned.Tipologiacliente
                                If _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsTcl.Codice = _codeItemSelected
                                    rsTcl.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsTcl
                                End If

                            Case _Enumerazioni.ValueCallerToReturned.Valute
                                ' Valute ignores the mode: the caller is always treated as
                                ' A062_Valute.
                                CType(._chiamante, A062_Valute).Valuta = GetfullValutabycode(_codeItemSelected)

                            ' The description comes from the Shared GetFullPostazioneByCode, which
                            ' uses its own connection.
                            Case _Enumerazioni.ValueCallerToReturned.Postazione
                                If _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsPos.Codice = _codeItemSelected
                                    rsPos.Descrizione = GetFullPostazioneByCode(_codeItemSelected).denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsPos
                                End If

                            ' Statistics and print callers both get the VAT rate description from
                            ' GetFullAliquotaByCode on the shared _conn.
                            Case _Enumerazioni.ValueCallerToReturned.AliquotaIva
                                If _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then

                                    rsAli.Codice = _codeItemSelected
                                    rsAli.Descrizione = GetFullAliquotaByCode(_codeItemSelected).denominazione
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsAli

                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then

                                    rsAli.Codice = _codeItemSelected
                                    rsAli.Descrizione = GetFullAliquotaByCode(_codeItemSelected).denominazione
                                    CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsAli

                                End If

                            ' Reparti reuses rsArE. Code and description come from the grid with
                            ' no lookup.
                            Case _Enumerazioni.ValueCallerToReturned.Reparti
                                If _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsArE.Codice = _codeItemSelected
                                    rsArE.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsArE
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StampeForm Then
                                    rsArE.Codice = _codeItemSelected
                                    rsArE.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, A090_StampeAnagrafiche).BufferRicerca = rsArE
                                End If

                            ' The emitter form and the meal-voucher invoicing form each receive
                            ' the full emitter record, through different properties.
                            Case _Enumerazioni.ValueCallerToReturned.EmittenteBuoniPasto
                                If _modToOpen = _Enumerazioni.ModalityQuery.EmittentiBuoniPastoForm Then
                                    CType(._chiamante, A043_EmittentiBuoniPasto).EmittenteBuoniPasto = getEmittenteBuoniPastobycode(_codeItemSelected)
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.FatturazioneBuoniPastoForm Then
                                    CType(._chiamante, A132_FatturazioneBuoniPasto).Emettitore = getEmittenteBuoniPastobycode(_codeItemSelected)
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsEmoB.Codice = getEmittenteBuoniPastobycode(_codeItemSelected).codice
                                    ' Statistics mode runs the emitter lookup twice, once per
                                    ' field, and removes trailing spaces from the name.
                                    rsEmoB.Descrizione = getEmittenteBuoniPastobycode(_codeItemSelected).denominazione.TrimEnd()
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsEmoB
                                End If

                            Case _Enumerazioni.ValueCallerToReturned.Scontrino
                                If _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsSct.Codice = _codeItemSelected
                                    ' Example: receipt number 57 gives the description "Scontr. n°
                                    ' 57", and the code stays the receipt's CODICE.
                                    rsSct.Descrizione = "Scontr. n° " & _numeroDoc.ToString
                                    CType(._chiamante, A091_StampeStatistiche).BufferRicerca = rsSct
                                End If

                            Case _Enumerazioni.ValueCallerToReturned.ArticoloEdicola
                                If _modToOpen = _Enumerazioni.ModalityQuery.AnaArticoliEdicolaForm Then
                                    ' Only the newsstand master-data form receives a newsstand
                                    ' item. The item comes from GetArticolo_EdicolaFromCode on the
                                    ' shared _conn.
                                    CType(._chiamante, Retail.A050_AnagraficaEdicola).ArticoloEdicola = GetArticolo_EdicolaFromCode(_codeItemSelected)
                                End If

                            Case _Enumerazioni.ValueCallerToReturned.Prodotto
                                If _modToOpen = _Enumerazioni.ModalityQuery.StatisticheForm Then
                                    rsPed.Codice = _codeItemSelected
                                    rsPed.Descrizione = _descrizioneItemSelected
                                    CType(._chiamante, Retail.A091_StampeStatistiche).BufferRicerca = rsPed
                                End If

                            ' Composite articles go to A032_ArticoliComposti. General mode sends
                            ' the parent with its child array, and ArticoliComposti mode sends one
                            ' child record.
                            Case _Enumerazioni.ValueCallerToReturned.ArticoloComposto

                                If _modToOpen = _Enumerazioni.ModalityQuery.General Then
                                    CType(._chiamante, Retail.A032_ArticoliComposti).ArticoloCompostoPadre = GetFullArticoloCompostoPadreByCode(_codeItemSelected)
                                ElseIf _modToOpen = _Enumerazioni.ModalityQuery.ArticoliComposti Then
                                    CType(._chiamante, Retail.A032_ArticoliComposti).ArticoloCompostoFiglio = GetFullArticoloCompostoFiglioByCode(_codeItemSelected)
                                End If

                            ' Nothing is handed back for Comune; the form still closes.
                            Case _Enumerazioni.ValueCallerToReturned.Comune
                                'nessuna richiesta modo()ArticoloForm al_momento

                            Case Else
                                'case non previsto
                                GoTo Label_CloseForm
                        End Select

                        If _modToOpen = _Enumerazioni.ModalityQuery.General Then
                        End If


                    End With
                End If
            End If

' Reached by falling through or by the GoTo in Case Else. The DDT and document tables listed here
' keep the form open after a click. Every other table closes it, including ATTESTATI EMESSI and
' SCONTRINI, which also store document fields.
Label_CloseForm:
            If Not (Me._nomeTabella.Equals("DDT_ORDINI_INTERNI") _
                    Or Me._nomeTabella.Equals("DDT_EMESSI") _
                    Or Me._nomeTabella.Equals("FATTURE_EMESSE") _
                    Or Me._nomeTabella.Equals("RICEVUTE") _
                    Or Me._nomeTabella.Equals("U88_PATENTINO") _
                    Or Me._nomeTabella.Equals("VENDITECARTEVALORI") _
                    Or Me._nomeTabella.Equals("CORRISPETTIVONONRISCOSSO") _
                    Or Me._nomeTabella.Equals("SCONTRINOPARLANTE")) Then
                Me.Close()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a left click on a row header select exactly one row: every row is unselected, then the
    ''' clicked row becomes current and selected. The loop runs from 0 to Count inclusive. Only
    ''' IndexOutOfRangeException is caught, and silently; any other exception leaves the handler.
    ''' </summary>
    Private Sub _gridData_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseUp
        Dim hti As DataGrid.HitTestInfo
        Dim i As Integer

        Try
            hti = _gridData.HitTest(e.X, e.Y)
            If e.Button = MouseButtons.Left And hti.Type = DataGrid.HitTestType.RowHeader Then
                For i = 0 To Me._gridData.BindingContext(Me._gridData.DataSource, Me._gridData.DataMember).Count
                    Me._gridData.UnSelect(i)
                Next
                ' CurrentRowIndex is set before Select, so the highlighted row and the current row
                ' are the same one.
                Me._gridData.CurrentRowIndex = hti.Row
                Me._gridData.Select(hti.Row)
            End If

        Catch ex As IndexOutOfRangeException
        End Try

    End Sub

#End Region

#Region " GESTIONE TABELLE PADRI DEPRECATED (BY CODE MANUALLY) "

    ''' <summary>
    ''' Reads one brand name through a VarChar(50) output parameter on a connection of its own, so
    ''' it can run while a reader is open on _conn, as GetArticoloFromCode does. There is no Try: an
    ''' error goes to the caller, and a DBNull output makes the final CType throw.
    ''' </summary>
    Private Function GetMarcaByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_MARCA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            ' Built from a String value, so @code is sent as NVarChar with its length taken from
            ' the text.
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                ' The output parameter starts as an empty string and the procedure replaces its
                ' value.
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()
        'chiudo connessione
        GestioneDB.KillConn(conn)

        ' The value is read after the connection is handed to KillConn. SqlClient fills output
        ' parameters when ExecuteNonQuery returns, so the order does not lose it.
        Return CType(param.Value, String)

    End Function

    ''' <summary>
    ''' Same pattern as GetMarcaByCode, using SP_SELECT_CATEGORIA_FROM_CODICE. Both article lookups
    ''' call it from inside their reader loop.
    ''' </summary>
    Private Function GetCategoriaByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_CATEGORIA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()
        'chiudo connessione
        GestioneDB.KillConn(conn)

        Return CType(param.Value, String)

    End Function

    ''' <summary>
    ''' Same pattern for the group name, VarChar(50) output, on its own connection.
    ''' </summary>
    Private Function GetGruppoByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_GRUPPO_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()
        'chiudo connessione
        GestioneDB.KillConn(conn)

        Return CType(param.Value, String)
    End Function

    ''' <summary>
    ''' Municipality name by code. The supplier, carrier, client and emitter lookups call it once
    ''' for each row they read.
    ''' </summary>
    Private Function GetComuneByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()
        'chiudo connessione
        GestioneDB.KillConn(conn)

        Return CType(param.Value, String)
    End Function

    ''' <summary>
    ''' Reads one short municipality field, selected by tipo, into a VarChar(5) output. The callers
    ''' here pass 2 for the value they store as cap and 1 for the one they store as prov.
    ''' </summary>
    Private Function GetComune_Dati_ByCode(ByVal code As String, ByVal tipo As Integer) As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            ' Built from an Integer, so @tipo is sent as Int.
            .Parameters.Add(New SqlClient.SqlParameter("@tipo", tipo))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 5
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()
        'chiudo connessione
        GestioneDB.KillConn(conn)

        Return CType(param.Value, String)
    End Function


    ''' <summary>
    ''' Payment type name through a VarChar(50) output. The supplier, client and emitter records
    ''' store this text, not the payment code.
    ''' </summary>
    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()
        'chiudo connessione
        GestioneDB.KillConn(conn)

        Return CType(param.Value, String)
    End Function

    'USARE QUESTA!!!
    Private Function GetFullFornitoreByCode(ByVal code As String) As _Strutture.Fornitore
        ' Builds the whole supplier record from SP_SELECT_FULL_FORNITORE_FROM_CODICE on a local
        ' connection. Each row also calls four helpers, each on a new connection, so one supplier
        ' costs five more round trips. With no row the empty record comes back with Codice unset,
        ' and with several rows the last one wins. Errors are reported, and the partly filled
        ' record is still returned.
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim fornitore As New _Strutture.Fornitore

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            'preparo comando
            cmd = conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_FULL_FORNITORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With fornitore
                    .Codice = code
                    .Denominazione = CType(rd("DENOMINAZIONE"), String)
                    .Via = CType(rd("VIA"), String)
                    ' CODICECOMUNE is read four times: for the name, CAP, province and the raw
                    ' code stored below.
                    .Comune = GetComuneByCode(CType(rd("CODICECOMUNE"), String))
                    .Telefono = CType(rd("TELEFONO"), String)
                    ' The record stores the payment type name, not CODICEPAGAMENTO itself.
                    .TipologiaPagamento = GetTipologiaPagamentoByCode(CType(rd("CODICEPAGAMENTO"), String))
                    .Fax = CType(rd("FAX"), String)
                    .Cellulare = CType(rd("NUMEROCELLULARE"), String)
                    .Mail = CType(rd("INDIRIZZOMAIL"), String)
                    .CodiceFiscale = CType(rd("CODICEFISCALE"), String)
                    .PIVA = CType(rd("PIVA"), String)
                    .NomeBreve = CType(rd("NOMEBREVE"), String)
                    .cognome = CType(rd("COGNOME"), String)
                    .nome = CType(rd("NOME"), String)
                    .IBAN = CType(rd("IBAN"), String)
                    .IBANDESC = CType(rd("IBANDESC"), String)
                    .web = CType(rd("WEB"), String)
                    .cap = GetComune_Dati_ByCode(CType(rd("CODICECOMUNE"), String), 2)
                    .prov = GetComune_Dati_ByCode(CType(rd("CODICECOMUNE"), String), 1)
                    ' The raw municipality code is kept next to the decoded name, CAP and
                    ' province.
                    .CodiceComune = CType(rd("CODICECOMUNE"), String)
                End With
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' conn is set to Nothing before the Try, so KillConn gets a defined value even if the
            ' failure happens before the connection is created.
            Call GestioneDB.KillConn(conn)
        End Try

        Return fornitore
    End Function

    ''' <summary>
    ''' Reads the full category on a local connection. Agio is kept as a String conversion and
    ''' REPARTOCASSA is assigned without an explicit cast. Zero rows leave the record empty. A NULL
    ''' in any cast column stops the loop in the Catch, and the partly filled record is returned.
    ''' </summary>
    Private Function GetFullCategoriaByCode(ByVal code As String) As _Strutture.Categoria
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim _categoria As New _Strutture.Categoria

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CATEGORIA_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With _categoria
                    .Codice = code
                    .Denominazione = CType(rd("DENOMINAZIONE"), String)
                    .Aliquota = CType(rd("ALIQUOTA"), String)
                    .Agio = CType(rd("AGIO"), String)
                    .repartocassa = rd("REPARTOCASSA")
                    ' TIPOAGIO is cast to Byte here as well as in GetAgioForCategoriaByCode, so
                    ' both paths give the same type.
                    .Tipoagio = CType(rd("TIPOAGIO"), Byte)
                End With
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return _categoria
    End Function


    ''' <summary>
    ''' Returns the category's agio type and value through ByRef arguments taken from two output
    ''' parameters, TinyInt and Float. There is no Try: an error goes to _gridData_MouseDown's
    ''' Catch, and tipoagio and agio keep the values the caller passed in.
    ''' </summary>
    Private Sub GetAgioForCategoriaByCode(ByVal code As String, ByRef tipoagio As Byte, ByRef agio As Double)
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter
        Dim paramT As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With paramT
            .ParameterName = "@TIPOAGIO"
            .Direction = ParameterDirection.Output
            .SqlDbType = SqlDbType.TinyInt
            .Value = 0
        End With
        With param
            .ParameterName = "@agio"
            .Direction = ParameterDirection.Output
            .SqlDbType = SqlDbType.Float
            .Value = 0
        End With
        With cmd
            .CommandText = "SP_SELECT_AGIOFORCATEGORIA_BYCODE"
            .CommandType = CommandType.StoredProcedure
            ' @code is added before the two outputs. SqlClient binds stored procedure parameters
            ' by name, so the order does not matter.
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            .Parameters.Add(paramT)
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()

        ' Both output values are read after ExecuteNonQuery and before the connection is released.
        tipoagio = CType(paramT.Value, Byte)
        agio = CType(param.Value, Double)

        'chiudo connesssione
        Call GestioneDB.KillConn(conn)

    End Sub

    ''' <summary>
    ''' Full group record with its sector code, on a local connection. With no matching row the
    ''' record stays empty and Codice is unset.
    ''' </summary>
    Private Function GetFullGruppoByCode(ByVal code As String) As _Strutture.Gruppo
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim _gruppo As New _Strutture.Gruppo

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_GRUPPO_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With _gruppo
                    .Codice = code
                    .Denominazione = CType(rd("DENOMINAZIONE"), String)
                    .Settore = CType(rd("SETTORE"), String)
                End With
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return _gruppo
    End Function

    ''' <summary>
    ''' Supplier name by code through a VarChar(200) output, wider than the 50 used by the other
    ''' name lookups. It is called inside the article and pack reader loops.
    ''' </summary>
    Private Function GetFornitoreByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim param As New SqlClient.SqlParameter

        conn = New SqlClient.SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        'preparo comando
        cmd = conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_FORNITORE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 200
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        'eseguo la query
        cmd.ExecuteNonQuery()
        'chiudo connessione
        GestioneDB.KillConn(conn)

        Return CType(param.Value, String)


    End Function

#End Region


#Region " GESTIONE CODICIARTICOLO "

    ''' <summary>
    ''' Stock held in packs for one article, from a Float output on the shared _conn. On error the
    ''' function value keeps Double's default 0, so the stock form shows 0 after the message.
    ''' </summary>
    Private Function GetGiacenzaArticoloInConfezioni(ByVal code As String) As Double

        Dim cmd As SqlClient.SqlCommand
        Dim qta As SqlClient.SqlParameter

        Try
            'creo e apro connessione se non esisteva
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'preparo comando
            cmd = _conn.CreateCommand
            With cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_INCONFEZIONE_BYCODEARTICOLO"
                AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                ' AddParameter returns the parameter it created. It is kept here so its value can
                ' be read after execution.
                qta = AddParameter(cmd, "@qta", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                'eseguo la query
                .ExecuteNonQuery()
            End With

            'assegno valore restituito da param a funzione
            GetGiacenzaArticoloInConfezioni = CType(qta.Value, Double)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(_conn)
        End Try


    End Function

    ''' <summary>
    ''' Same pattern with SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO, returning the Float output
    ''' or 0 on error.
    ''' </summary>
    Private Function GetTotaleArticoliInConfezioni(ByVal code As String) As Double

        Dim cmd As SqlClient.SqlCommand
        Dim qta As SqlClient.SqlParameter

        Try
            'creo e apro connessione se non esisteva
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'preparo comando
            cmd = _conn.CreateCommand
            With cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO"
                AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                qta = AddParameter(cmd, "@qta", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                'eseguo la query
                .ExecuteNonQuery()
            End With

            'assegno valore restituito da param a funzione
            GetTotaleArticoliInConfezioni = CType(qta.Value, Double)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(_conn)
        End Try


    End Function
    ''' <summary>
    ''' Loose stock for one article. In the stock form it is shown alone, added to the pack stock,
    ''' and stored as QuantitaArticolo.
    ''' </summary>
    Private Function GetGiacenzaArticolo(ByVal code As String) As Double

        Dim cmd As SqlClient.SqlCommand
        Dim qta As SqlClient.SqlParameter

        Try
            'creo e apro connessione se non esisteva
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'preparo comando
            cmd = _conn.CreateCommand
            With cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_GETQUANTITAINGIACENZA_BYCODEARTICOLO"
                AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
                qta = AddParameter(cmd, "@qta", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                'eseguo la query
                .ExecuteNonQuery()
            End With

            'assegno valore restituito da param a funzione
            GetGiacenzaArticolo = CType(qta.Value, Double)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(_conn)
        End Try


    End Function

    ''' <summary>
    ''' Public and without a Catch, so any error, NULL casts included, goes to the caller once the
    ''' connection is closed. This is the only article lookup that also fills the composite and
    ''' statistics flags.
    ''' </summary>
    Public Function GetArticoloFromCode(ByVal code As String) As _Strutture.Article

        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim articolorestituito As _Strutture.Article

        'creo nuova connessione
        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        ' _conn is created before the Try, so a failure in Open or in the procedure still reaches
        ' KillConn in the Finally before it goes to the caller.
        Try
            'apro connessione
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'creo comando
            cmd = _conn.CreateCommand

            'preparo comando
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_BYCODE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlClient.SqlParameter("@code", code))

            End With
            'eseguo la query
            rd = cmd.ExecuteReader()

            'inizializzzazione vettore restituito dalla funzione
            articolorestituito = Nothing
            'recupero i dati
            While rd.Read()

                ' Each row overwrites the same fields, so with several rows the last one wins.
                ' With none, the reset value set before the loop is returned.
                With articolorestituito

                    .Codice = code
                    .Denominazione = CType(rd("DENOMINAZIONE"), String)
                    .InPromozione = CType(rd("INPROMOZIONE"), Boolean)
                    'QUESTE 4 ORA SONO STRINGHE CONTENENTI IL VALORE DECODIFICATO
                    .Marca = GetMarcaByCode(CType(rd("CODMARCA"), String))
                    ' Marca, Gruppo, Categoria and Fornitore are resolved by helpers that open
                    ' their own connections. They have to, because _conn still holds this reader
                    ' open.
                    .Gruppo = GetGruppoByCode(CType(rd("CODGRUPPO"), String))
                    .Categoria = GetCategoriaByCode(CType(rd("CODCATEGORIA"), String))
                    .Fornitore = GetFornitoreByCode(CType(rd("CODFORNITORE"), String))
                    ' The barcode is trimmed only here; GetArticoloFromCodeAndFornitore keeps it
                    ' as read.
                    .Barcode = Trim(CType(rd("CODEBARCODE"), String))

                    .InConfezione = CType(rd("INCONFEZIONE"), Boolean)
                    .DescrizioneTouchScreen = CType(rd("DESCRIZIONETUCH"), String)
                    .Image = CType(rd("IMAGE"), String)
                    .Notes = CType(rd("ANNOTAZIONI"), String)
                    .CodeArtFornitore = CType(rd("CODARTFORNITORE"), String)
                    .PrezzoVendita = CType(rd("PREZZOVENDITA"), Double)
                    .PrezzoAcquisto = CType(rd("PREZZO"), Double)
                    .Agio = CType(rd("AGIO"), Double)
                    .UnitiesInVendita = CType(rd("MODEVENDITA"), String)
                    .UnitiesInAcquisto = CType(rd("MODEACQUISTO"), String)
                    .UnitiesInRiordino = CType(rd("UDMRIORDINO"), String)
                    .Peso = CType(rd("PESO"), Double)
                    .VenditaLibera = CType(rd("VENDITALIBERA"), Boolean)

                    ' The composite flags, VenditaLibera, the update date and the statistics flag
                    ' are filled only by this lookup.
                    .ArticoloComposto = CType(rd("ARTICOLOCOMPOSTO"), Boolean)
                    .GiacenzaImpostabileComposto = CType(rd("GIACENZAIMPOSTABILECOMPOSTO"), Boolean)

                    .DataUltimoAggiornamento = CType(rd("DATAULTIMOAGGIORNAMENTO"), Date)
                    .VisualizzazaSuStatistica = CType(rd("VISUALIZZASUSTATISTICA"), Boolean)
                    .Tipoagio = CType(rd("TIPOAGIO"), Byte)

                End With

            End While
            'chiudo il reader (la connessione nel Finally)
            rd.Close()
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return articolorestituito

    End Function

    ''' <summary>
    ''' Reads a newsstand item on the shared _conn. KillConn runs at the end of the Try and again in
    ''' the Finally, so the connection is released on success and on error alike. Zero rows return
    ''' the empty record created at the start.
    ''' </summary>
    Public Function GetArticolo_EdicolaFromCode(ByVal code As String) As _Strutture.Articolo_Edicola
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim ArticoloEdicola As _Strutture.Articolo_Edicola
        ArticoloEdicola = New _Strutture.Articolo_Edicola

        Try
            'inizializzo vettore popolato dalla base dati
            ArticoloEdicola = New _Strutture.Articolo_Edicola

            'creo connessione se non esisteva
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            'apro connessione
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'preparo comando
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_EDICOLA_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'recupero i dati
            While rd.Read()
                With ArticoloEdicola
                    .PrezzoVendita = CType(rd("PREZZOVENDITA"), Double)
                    .Titolo = CType(rd("TITOLO"), String)
                    .Sottotitolo = CType(rd("SOTTOTITOLO"), String)
                    .Ubicazione = CType(rd("UBICAZIONE"), String)
                    .Permanenza = CType(rd("PERMANENZA"), String)
                    .Barcode = CType(rd("BARCODE"), String)
                    .BarcodeUscita = CType(rd("BARCODEUSCITA"), String)
                    .CodiceInforete = CType(rd("CODICEINFORETE"), String)
                    .ImmagineArticolo = CType(rd("IMMAGINE"), String)
                    .IdFormato = CType(rd("IDFORMATO"), Integer)
                    .CodiceTestata = CType(rd("CODICETESTATA"), String)
                    ' PREZZOVENDITA is read a second time into the same field.
                    .PrezzoVendita = CType(rd("PREZZOVENDITA"), Double)
                    .PrezzoAcquisto = CType(rd("PREZZOACQUISTO"), Double)
                    .DataPubblicazione = CType(rd("DATAPUBBLICAZIONE"), Date)
                    .GiacenzaIniziale = CType(rd("GIACENZAINIZIALE"), Double)
                    .GiacenzaAttuale = CType(rd("GIACENZAATTUALE"), Double)
                    .Annotazione = CType(rd("ANNOTAZIONI"), String)
                    .CodiceArticolo = CType(rd("CODICEARTICOLO"), String)

                End With

            End While
            'chiudo il reader e la connessione
            rd.Close()
            GestioneDB.KillConn(_conn)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(_conn)
        End Try
        Return ArticoloEdicola
    End Function

    ''' <summary>
    ''' Like GetArticoloFromCode, but it also filters by supplier name and fills fewer fields: no
    ''' VenditaLibera, composite or statistics flags and no update date. It starts from a New
    ''' Article instead of Nothing.
    ''' </summary>
    Private Function GetArticoloFromCodeAndFornitore(ByVal code As String, ByVal fornitore As String) As _Strutture.Article
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim articolorestituito As _Strutture.Article

        'creo nuova connessione
        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        Try
            'apro connessione
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            'creo comando
            cmd = _conn.CreateCommand
            'preparo comando
            With cmd
                ' Two inputs: the article code and the supplier name, the name rather than the
                ' supplier code.
                .CommandText = "SP_SELECT_ARTICOLI_BYCODE_AND_FORNITORE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
                .Parameters.Add(New SqlClient.SqlParameter("@denominazioneFornitore", fornitore))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'inizializzzazione vettore restituito dalla funzione
            articolorestituito = New _Strutture.Article
            'recupero i dati
            While rd.Read()
                With articolorestituito
                    .Codice = code
                    .Denominazione = CType(rd("DENOMINAZIONE"), String)
                    .InPromozione = CType(rd("INPROMOZIONE"), Boolean)
                    .Marca = GetMarcaByCode(CType(rd("CODMARCA"), String))
                    .Gruppo = GetGruppoByCode(CType(rd("CODGRUPPO"), String))
                    .Categoria = GetCategoriaByCode(CType(rd("CODCATEGORIA"), String))
                    .Fornitore = GetFornitoreByCode(CType(rd("CODFORNITORE"), String))
                    .Barcode = CType(rd("CODEBARCODE"), String)
                    .InConfezione = CType(rd("INCONFEZIONE"), Boolean)
                    .DescrizioneTouchScreen = CType(rd("DESCRIZIONETUCH"), String)
                    .Image = CType(rd("IMAGE"), String)
                    .Notes = CType(rd("ANNOTAZIONI"), String)
                    .CodeArtFornitore = CType(rd("CODARTFORNITORE"), String)
                    .PrezzoVendita = CType(rd("PREZZOVENDITA"), Double)
                    .PrezzoAcquisto = CType(rd("PREZZO"), Double)
                    .Agio = CType(rd("AGIO"), Double)
                    .UnitiesInVendita = CType(rd("MODEVENDITA"), String)
                    .UnitiesInAcquisto = CType(rd("MODEACQUISTO"), String)
                    .UnitiesInRiordino = CType(rd("UDMRIORDINO"), String)
                    .Peso = CType(rd("PESO"), Double)
                    .Tipoagio = CType(rd("TIPOAGIO"), Byte)
                End With
            End While
            'chiudo il reader (la connessione nel Finally)
            rd.Close()
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return articolorestituito

    End Function

    ''' <summary>
    ''' Returns code and name of a barcode entry, or an empty record when no row matches. b collects
    ''' each row and barcode takes it, so the last row wins. There is no Try, so errors go to the
    ''' caller.
    ''' </summary>
    Private Function GetFullCodiceABarreByCode(ByVal code As String) As _Strutture.CodiceABarre
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim b As _Strutture.CodiceABarre
        Dim barcode As _Strutture.CodiceABarre


        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_CODICEABARRE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        b = New _Strutture.CodiceABarre
        barcode = New _Strutture.CodiceABarre
        While rd.Read()
            With b
                .Codice = code
                .Denominazione = CType(rd("DENOMINAZIONE"), String)
            End With
            barcode = b
        End While
        rd.Close()
        'assegno valore a funzione
        GestioneDB.KillConn(_conn)

        Return barcode
    End Function

    ''' <summary>
    ''' Code, name and quantity of a pack. QUANTITA is converted to a String, and zero rows return
    ''' the empty value created before the loop.
    ''' </summary>
    Private Function GetQuantitaForConfezioneByCode(ByVal code As String) As _Strutture.ConfezioneQuantita
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim c As _Strutture.ConfezioneQuantita
        Dim cmbs As _Strutture.ConfezioneQuantita

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        c = New _Strutture.ConfezioneQuantita
        cmbs = New _Strutture.ConfezioneQuantita
        While rd.Read()
            With c
                .Codice = code
                .Denominazione = CType(rd("DENOMINAZIONE"), String)
                .Quantita = CType(rd("QUANTITA"), String)
            End With
            cmbs = c
        End While
        rd.Close()
        'assegno valore a funzione
        GestioneDB.KillConn(_conn)

        Return cmbs
    End Function

    ''' <summary>
    ''' Declared without an access modifier, so it is Public. It fills the wide pack record, and the
    ''' purchase and sale discount, surcharge and rate fields are read from the same four columns.
    ''' The supplier name comes from GetFornitoreByCode, which opens its own connection while this
    ''' reader holds _conn.
    ''' </summary>
    Function GetFullConfezioneByCode(ByVal code As String) As _Strutture.Confezione
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim f As _Strutture.Confezione
        Dim cm As _Strutture.Confezione

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_CONFEZIONE_BYCODE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        f = New _Strutture.Confezione
        cm = New _Strutture.Confezione
        While rd.Read()
            With f
                .Codice = code
                .Denominazione = CType(rd("DENOMINAZIONE"), String)
                .Scontoacq = CType(rd("SCONTO"), String)
                .Maggiorazioneacq = CType(rd("MAGGIORAZIONE"), String)
                .AliqScontoacq = CType(rd("ALIQSCONTO"), String)
                .AliqMaggiorazioneacq = CType(rd("ALIQMAGGIORAZIONE"), String)
                .PrezzoVen = CType(rd("PREZZOVENDITA"), String)
                .Prezzoacq = CType(rd("PREZZO"), String)
                .Scontoven = CType(rd("SCONTO"), String)
                .Maggiorazioneven = CType(rd("MAGGIORAZIONE"), String)
                .AliqScontoven = CType(rd("ALIQSCONTO"), String)
                .AliqMaggiorazioneven = CType(rd("ALIQMAGGIORAZIONE"), String)
                .fornitore = GetFornitoreByCode(CType(rd("CODFORNITORE"), String))
                .Quantita = CType(rd("QUANTITA"), String)
                .CodiceBarre = CType(rd("CODICEABARRE"), String)
                .QuantitaConfezioni = CType(rd("CONFEZIONI"), String)
                .Valorescmagacq = CType(rd("VALORESCMAGG"), String)
                .Valorescmagven = CType(rd("VALORESCMAGGVEN"), String)
                .CodiceArtFornitore = CType(rd("CODARTFORNITORE"), String)
                .InPromozione = CType(rd("INPROMOZIONE"), String)
                .Agio = CType(rd("AGIO"), String)
                .ModeAcquisto = CType(rd("MODEACQUISTO"), String)
                .ModeVendita = CType(rd("MODEVENDITA"), String)
                .Peso = CType(rd("PESO"), String)
                .UdmRiordino = CType(rd("UDMRIORDINO"), String)
                ' Every value in this record, flags included, is stored through a String
                ' conversion.
                .isdefault = CType(rd("ISDEFAULT"), String)
                .TipoAgio = CType(rd("TIPOAGIO"), String)
            End With
            cm = f
        End While
        rd.Close()
        GestioneDB.KillConn(_conn)

        'assegno valore a funzione
        Return cm

    End Function

    ''' <summary>
    ''' Uses the same procedure as GetQuantitaForConfezioneByCode but fills the wider record and
    ''' adds CODCONFFORNITORE. It leaves out the purchase mode, promotion, agio and weight fields
    ''' that GetFullConfezioneByCode reads.
    ''' </summary>
    Private Function GetConfezioneByCode(ByVal code As String) As _Strutture.Confezione
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim c As _Strutture.Confezione
        Dim cmbs As _Strutture.Confezione

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        c = New _Strutture.Confezione
        cmbs = New _Strutture.Confezione
        While rd.Read()
            With c
                .Codice = code
                .Denominazione = CType(rd("DENOMINAZIONE"), String)
                .Scontoacq = CType(rd("SCONTO"), String)
                .CodiceConfezioneFornitore = CType(rd("CODCONFFORNITORE"), String)
                .Maggiorazioneacq = CType(rd("MAGGIORAZIONE"), String)
                .AliqScontoacq = CType(rd("ALIQSCONTO"), String)
                .AliqMaggiorazioneacq = CType(rd("ALIQMAGGIORAZIONE"), String)
                .PrezzoVen = CType(rd("PREZZOVENDITA"), String)
                .Prezzoacq = CType(rd("PREZZO"), String)
                .Scontoven = CType(rd("SCONTO"), String)
                .Maggiorazioneven = CType(rd("MAGGIORAZIONE"), String)
                .AliqScontoven = CType(rd("ALIQSCONTO"), String)
                .AliqMaggiorazioneven = CType(rd("ALIQMAGGIORAZIONE"), String)
                .fornitore = GetFornitoreByCode(CType(rd("CODFORNITORE"), String))
                .Quantita = CType(rd("QUANTITA"), String)
                .CodiceBarre = CType(rd("CODICEABARRE"), String)
                .QuantitaConfezioni = CType(rd("CONFEZIONI"), String)
                .Valorescmagacq = CType(rd("VALORESCMAGG"), String)
                .Valorescmagven = CType(rd("VALORESCMAGGVEN"), String)
                .isdefault = CType(rd("ISDEFAULT"), String)
            End With
            cmbs = c
        End While
        rd.Close()
        GestioneDB.KillConn(_conn)
        'assegno valore a funzione
        Return cmbs
    End Function

    ''' <summary>
    ''' Payment type record on the shared _conn. VISIBLEONSELL is kept as a String conversion.
    ''' </summary>
    Private Function GetFullTipologiaPagamentoByCode(ByVal code As String) As _Strutture.TipologiePagamenti
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim t As _Strutture.TipologiePagamenti
        Dim tipo As _Strutture.TipologiePagamenti

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        t = New _Strutture.TipologiePagamenti
        tipo = New _Strutture.TipologiePagamenti
        While rd.Read()
            With t
                .codice = code
                .denominazione = CType(rd("DENOMINAZIONE"), String)
                .visibleOnSell = CType(rd("VISIBLEONSELL"), String)
            End With
            tipo = t
        End While
        rd.Close()
        GestioneDB.KillConn(_conn)
        'assegno valore a funzione
        Return tipo
    End Function

    ''' <summary>
    ''' Sector name on the shared _conn. With no row, the empty record is returned with Codice
    ''' unset.
    ''' </summary>
    Private Function GetFullSettoreByCode(ByVal code As String) As _Strutture.Settore
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim _settore As _Strutture.Settore

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_SETTORE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        _settore = New _Strutture.Settore
        While rd.Read()
            With _settore
                .Codice = code
                .Denominazione = CType(rd("DENOMINAZIONE"), String)
            End With
        End While
        rd.Close()
        GestioneDB.KillConn(_conn)
        'assegno valore a funzione
        Return _settore
    End Function


    ''' <summary>
    ''' Brand name on the shared _conn. Used when the brand form or an unlisted mode receives a
    ''' Marca.
    ''' </summary>
    Private Function GetFullMarcaByCode(ByVal code As String) As _Strutture.Marca
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim _marca As _Strutture.Marca

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_MARCA_BYCODE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        _marca = New _Strutture.Marca
        While rd.Read()
            With _marca
                .Codice = code
                .Denominazione = CType(rd("DENOMINAZIONE"), String)
            End With
        End While
        rd.Close()
        GestioneDB.KillConn(_conn)
        'assegno valore a funzione
        Return _marca
    End Function

    ''' <summary>
    ''' Full carrier record on a local connection. The municipality is decoded to its name through
    ''' GetComuneByCode on yet another connection.
    ''' </summary>
    Private Function GetFullVettoreByCode(ByVal code As String) As _Strutture.Vettore
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim _vettore As New _Strutture.Vettore

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_VETTORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With _vettore
                    .Codice = code
                    .Denominazione = CType(rd("DENOMINAZIONE"), String)
                    .cognome = CType(rd("COGNOME"), String)
                    .nome = CType(rd("NOME"), String)
                    .Via = CType(rd("VIA"), String)
                    .Comune = GetComuneByCode(CType(rd("CODICECOMUNE"), String))
                    .Telefono = CType(rd("TELEFONO"), String)
                    .Fax = CType(rd("FAX"), String)
                    .Cellulare = CType(rd("NUMEROCELLULARE"), String)
                    .Mail = CType(rd("INDIRIZZOMAIL"), String)
                    .CodiceFiscale = CType(rd("CODICEFISCALE"), String)
                    .PIVA = CType(rd("PIVA"), String)
                    .NomeBreve = CType(rd("NOMEBREVE"), String)
                    ' The carrier rate is stored as a String conversion.
                    .tariffavettore = CType(rd("TARIFFAVETTORE"), String)
                End With
            End While
            'chiudo connessione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return _vettore
    End Function

    ''' <summary>
    ''' Full operator record on a local connection. The coin and note counts go through
    ''' ConvertiOggettoinSingle, so NULL or non-numeric cells become 0 instead of stopping the loop;
    ''' all other columns are cast directly. COMUNE is copied as stored, with no lookup.
    ''' </summary>
    Private Function GetFullOperatoreByCode(ByVal code As String) As _Strutture.Operatore

        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader

        Dim op As _Strutture.Operatore

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            'inizializzo vettore da restituire
            op = New _Strutture.Operatore

            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_OPERATORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With op
                    .codice = code
                    .denominazione = CType(rd("DENOMINAZIONE"), String)
                    .cognome = CType(rd("COGNOME"), String)
                    .nome = CType(rd("NOME"), String)
                    .via = CType(rd("VIA"), String)
                    .comune = CType(rd("COMUNE"), String)
                    .telefono = CType(rd("TELEFONO"), String)
                    .fax = CType(rd("FAX"), String)
                    .cellulare = CType(rd("NUMEROCELLULARE"), String)
                    .mail = CType(rd("INDIRIZZOMAIL"), String)
                    .web = CType(rd("INDIRIZZOWEB"), String)
                    .codiceFiscale = CType(rd("CODICEFISCALE"), String)
                    .iva = CType(rd("PIVA"), String)
                    .barcode = CType(rd("BARCODE"), String)
                    .codiceAzienda = CType(rd("CODAZIENDA"), String)
                    .tipologiaoperatore = CType(rd("TIPOLOGIEOPERATORI"), String)

                    ' E500 down to E1 and C50 down to C1 go into the fc fields with matching
                    ' names.
                    .fc500e = ConvertiOggettoinSingle(rd("E500"))
                    .fc200e = ConvertiOggettoinSingle(rd("E200"))
                    .fc100e = ConvertiOggettoinSingle(rd("E100"))
                    .fc50e = ConvertiOggettoinSingle(rd("E50"))
                    .fc20e = ConvertiOggettoinSingle(rd("E20"))
                    .fc10e = ConvertiOggettoinSingle(rd("E10"))
                    .fc5e = ConvertiOggettoinSingle(rd("E5"))
                    .fc2e = ConvertiOggettoinSingle(rd("E2"))
                    .fc1e = ConvertiOggettoinSingle(rd("E1"))

                    .fc50c = ConvertiOggettoinSingle(rd("C50"))
                    .fc20c = ConvertiOggettoinSingle(rd("C20"))
                    .fc10c = ConvertiOggettoinSingle(rd("C10"))
                    .fc5c = ConvertiOggettoinSingle(rd("C5"))
                    .fc2c = ConvertiOggettoinSingle(rd("C2"))
                    .fc1c = ConvertiOggettoinSingle(rd("C1"))

                    .utente = CType(rd("UTENTE"), String)
                    .password = CType(rd("PASSWORD"), String)
                    .dataInizioPwd = CType(rd("DATAINIZIOPWD"), Date)
                    .dataFinePwd = CType(rd("DATAFINEPWD"), Date)
                    .noScadenzaPwd = CType(rd("NOSCADENZAPWD"), Boolean)

                    ' CODEFORLETTORE is copied into improntaBiometrica as text.
                    .improntaBiometrica = CType(rd("CODEFORLETTORE"), String)

                End With
            End While
            'chiudo connessione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return op
    End Function

    ''' <summary>
    ''' IsNothing is False for DBNull, but IsNumeric of DBNull is False too, so a NULL cell still
    ''' returns 0. Example: "12" returns 12 and "abc" returns 0.
    ''' </summary>
    Private Function ConvertiOggettoinSingle(ByVal Campo As Object) As Single

        If IsNothing(Campo) Then Return 0
        If IsNumeric(Campo) Then Return CType(Campo, Single) Else Return 0

    End Function

    ''' <summary>
    ''' Public full client lookup on a local connection, used by the client form, the fidelity-card
    ''' form and General mode. With several rows the last one wins. Errors are reported, and the
    ''' fields filled before the failing column are returned.
    ''' </summary>
    Public Function getfullclientebycode(ByVal code As String) As _Strutture.Cliente
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader

        Dim cl As _Strutture.Cliente

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            'inizializzo vettore da restituire
            cl = New _Strutture.Cliente

            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With


            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()

                With cl

                    .codice = code
                    .denominazione = CType(rd("DENOMINAZIONE"), String)
                    .cognome = CType(rd("COGNOME"), String)
                    .nome = CType(rd("NOME"), String)
                    .nomebreve = CType(rd("NOMEBREVE"), String)
                    .cellulare = CType(rd("NUMEROCELLULARE"), String)
                    .codfisc = CType(rd("CODICEFISCALE"), String)
                    .fax = CType(rd("FAX"), String)
                    .mail = CType(rd("INDIRIZZOMAIL"), String)
                    ' The municipality code is decoded three times, each on its own connection:
                    ' name, CAP with tipo 2 and province with tipo 1.
                    .nomecomune = GetComuneByCode(CType(rd("CODICECOMUNE"), String))
                    .cap = GetComune_Dati_ByCode(CType(rd("CODICECOMUNE"), String), 2)
                    .prov = GetComune_Dati_ByCode(CType(rd("CODICECOMUNE"), String), 1)
                    .piva = CType(rd("PIVA"), String)
                    .telefono = CType(rd("TELEFONO"), String)
                    .TipologiaPagamento = GetTipologiaPagamentoByCode(CType(rd("CODICEPAGAMENTO"), String))
                    .via = CType(rd("VIA"), String)
                    .IBAN = CType(rd("IBAN"), String)
                    .IBANDESC = CType(rd("IBANDESC"), String)
                    .web = CType(rd("WEB"), String)
                    .Sconto = CType(rd("SCONTO"), String)
                    .Maggiorazione = CType(rd("MAGGIORAZIONE"), String)
                    .AliqSconto = CType(rd("ALIQSCONTO"), String)
                    .AliqMaggiorazione = CType(rd("ALIQMAGGIORAZIONE"), String)
                    .tipologiacliente = CType(rd("TIPOLOGIECLIENTI"), String)
                    .inordine = CType(rd("INORDINE"), String)
                    .nonInAutomatico = CType(rd("NONINAUTOMATICO"), String)
                    .note = CType(rd("NOTE"), String)
                    .dataDiNascita = CType(rd("DATADINASCITA"), Date)
                    .sessoM = CType(rd("SESSOM"), Boolean)
                    .professione = CType(rd("PROFESSIONE"), String)
                    .codiceComune = CType(rd("CODICECOMUNE"), String)

                    'AdE
                    .consentiVariazioneSuEsenti = CType(rd("VARIAZIONESUESENTI"), Boolean)
                    ' The AdE fields are read straight from the row; only the two payment codes
                    ' below go through Enum.Parse.
                    .ADE_PersonaFisica = CType(rd("PERSONAFISICA"), Boolean)
                    .ADE_SoggettoNonObbligatoFE = CType(rd("SOGGETTONONOBBLIGATOFE"), Boolean)
                    .ADE_PaeseAssegnante = CType(rd("PAESEASSEGNANTE"), String)
                    .ADE_NumeroCivico = CType(rd("NUMEROCIVICO"), String)
                    .ADE_Nazione = CType(rd("NAZIONE"), String)
                    .ADE_CodiceDestinatario = CType(rd("CODICEDESTINATARIO"), String)
                    ' Enum.Parse accepts either a member name or a numeric string. Any other text
                    ' throws ArgumentException, which the Catch reports, and the fields after this
                    ' line stay empty.
                    .ADE_CodeCondizionePagamento = CType(System.Enum.Parse(GetType(AdE.CondizioniPagamentoType), CType(rd("CODICECONDIZIONEPAGAMENTO"), String)), AdE.CondizioniPagamentoType)
                    .ADE_CodeModalitaPagamento = CType(System.Enum.Parse(GetType(AdE.ModalitaPagamentoType), CType(rd("CODICEMODALITAPAGAMENTO"), String)), AdE.ModalitaPagamentoType)
                    .ADE_SpecificaStabileOrganizzazione = CType(rd("SPECIFICASTABILEORGANIZZAZIONE"), Boolean)
                    .ADE_STAORG_Via = CType(rd("STAORG_VIA"), String)
                    .ADE_STAORG_NumeroCivico = CType(rd("STAORG_NUMEROCIVICO"), String)
                    .ADE_STAORG_NomeComune = CType(rd("STAORG_NOMECOMUNE"), String)
                    .ADE_STAORG_CAP = CType(rd("STAORG_CAP"), String)
                    .ADE_STAORG_Provincia = CType(rd("STAORG_PROVINCIA"), String)
                    .ADE_STAORG_Nazione = CType(rd("STAORG_NAZIONE"), String)
                    .ADE_SpecificaRappresentanteFiscale = CType(rd("SPECIFICARAPPRESENTANTEFISCALE"), Boolean)
                    .ADE_RAPFIS_Denominazione = CType(rd("RAPFIS_DENOMINAZIONE"), String)
                    .ADE_RAPFIS_Cognome = CType(rd("RAPFIS_COGNOME"), String)
                    .ADE_RAPFIS_Nome = CType(rd("RAPFIS_NOME"), String)
                    .ADE_RAPFIS_IdCodice = CType(rd("RAPFIS_IDCODICE"), String)
                    .ADE_RAPFIS_Nazione = CType(rd("RAPFIS_NAZIONE"), String)
                    .ADE_ASSOCIAZIONE = CType(rd("ASSOCIAZIONE"), Boolean)
                End With
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return cl
    End Function

    ''' <summary>
    ''' Full meal-voucher emitter record on a local connection, decoding the municipality and
    ''' payment type through helpers on their own connections.
    ''' </summary>
    Private Function getEmittenteBuoniPastobycode(ByVal code As String) As _Strutture.EmittenteBuoniPasto
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim emo As _Strutture.EmittenteBuoniPasto


        conn = Nothing
        Try
            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            emo = New _Strutture.EmittenteBuoniPasto

            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_EMITTENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With emo
                    .codice = code
                    .denominazione = CType(rd("DENOMINAZIONE"), String)
                    .cognome = CType(rd("COGNOME"), String)
                    .nome = CType(rd("NOME"), String)
                    .nomebreve = CType(rd("NOMEBREVE"), String)
                    .cellulare = CType(rd("NUMEROCELLULARE"), String)
                    .codfisc = CType(rd("CODICEFISCALE"), String)
                    .fax = CType(rd("FAX"), String)
                    .mail = CType(rd("INDIRIZZOMAIL"), String)
                    .nomecomune = GetComuneByCode(CType(rd("CODICECOMUNE"), String))
                    .piva = CType(rd("PIVA"), String)
                    .telefono = CType(rd("TELEFONO"), String)
                    .TipologiaPagamento = GetTipologiaPagamentoByCode(CType(rd("CODICEPAGAMENTO"), String))
                    .via = CType(rd("VIA"), String)
                    .IBAN = CType(rd("IBAN"), String)
                    .IBANDESC = CType(rd("IBANDESC"), String)
                    .web = CType(rd("WEB"), String)
                    .Sconto = CType(rd("SCONTO"), String)
                    .Maggiorazione = CType(rd("MAGGIORAZIONE"), String)
                    .AliqSconto = CType(rd("ALIQSCONTO"), String)
                    .AliqMaggiorazione = CType(rd("ALIQMAGGIORAZIONE"), String)
                    ' As in the supplier and client records, tipo 2 fills cap and tipo 1 fills
                    ' prov.
                    .cap = GetComune_Dati_ByCode(CType(rd("CODICECOMUNE"), String), 2)
                    .prov = GetComune_Dati_ByCode(CType(rd("CODICECOMUNE"), String), 1)
                    .CodiceComune = CType(rd("CODICECOMUNE"), String)
                End With
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return emo
    End Function

    ''' <summary>
    ''' Full shift record. DATAINIZIO and DATAFINE fill orainizio and orafine as complete Date
    ''' values.
    ''' </summary>
    Private Function getfullturnobycode(ByVal code As String) As _Strutture.Turno
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader

        Dim tur As _Strutture.Turno

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            'inizializzo vettore da restituire
            tur = New _Strutture.Turno

            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FULL_TURNO_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With tur
                    .codice = code
                    .denominazione = CType(rd("DENOMINAZIONE"), String)
                    .orainizio = CType(rd("DATAINIZIO"), Date)
                    .orafine = CType(rd("DATAFINE"), Date)
                    .predefinito = CType(rd("PREDEFINITO"), Boolean)
                End With
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return tur
    End Function
    ''' <summary>
    ''' Reads the sale price and the five list prices, and returns the default list code through the
    ''' NChar(2) output parameter. SqlClient fills an output parameter only after the reader is
    ''' closed, which is why listinoDefault is read after rd.Close. If an error happens first,
    ''' listinoDefault keeps the caller's value.
    ''' </summary>
    Public Function GetArticoloForMultilistinoByCode(ByVal code As String, ByRef listinoDefault As String) As _Strutture.Article

        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim rf As SqlClient.SqlParameter
        Dim art As _Strutture.Article

        conn = Nothing
        rf = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            'inizializzo vettore da restituire
            art = New _Strutture.Article

            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLO_FOR_MULTILISTINO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
                rf = AddParameter(cmd, "@listinoDefault", ParameterDirection.Output, String.Empty, SqlDbType.NChar, 2)
            End With

            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With art
                    .Codice = code
                    .Denominazione = CType(rd("DENOMINAZIONE"), String)
                    .PrezzoVendita = CType(rd("PREZZOVENDITA"), Double)
                    .PrezzoL1 = CType(rd("PRZL1"), Double)
                    .PrezzoL2 = CType(rd("PRZL2"), Double)
                    .PrezzoL3 = CType(rd("PRZL3"), Double)
                    .PrezzoL4 = CType(rd("PRZL4"), Double)
                    .PrezzoL5 = CType(rd("PRZL5"), Double)
                End With
            End While
            'chiudo connesssione e assegno prezzo listino impostato default
            rd.Close()
            ' A DBNull output would make this conversion throw into the Catch, leaving
            ' listinoDefault unchanged.
            listinoDefault = CType(rf.Value, String)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return art
    End Function

    ''' <summary>
    ''' Currency record on a local connection. DENOMINAZIONE goes into divisa and CAMBIO is kept as
    ''' a String conversion.
    ''' </summary>
    Private Function GetfullValutabycode(ByVal code As String) As _Strutture.Valute
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader

        Dim val As _Strutture.Valute

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            'inizializzo vettore da restituire
            val = New _Strutture.Valute

            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DIVISA_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With val
                    .codice = code
                    .divisa = CType(rd("DENOMINAZIONE"), String)
                    .cambio = CType(rd("CAMBIO"), String)
                    .divisariferimento = CType(rd("DIVISARIFERIMENTO"), String)
                    .image = CType(rd("IMAGE"), String)
                End With
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return val
    End Function

    ''' <summary>
    ''' Shared, so it needs no instance. The Using disposes the connection even after GestioneDB.KillConn
    ''' has run, and the Return inside the Using still disposes it.
    ''' </summary>
    Shared Function GetFullPostazioneByCode(ByVal code As String) As _Strutture.Postazione

        Using conn As New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_POSTAZIONE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With

            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader()

            Dim p As New _Strutture.Postazione()
            Dim post As New _Strutture.Postazione()

            ' p collects each row and post takes it, so the last row wins. Zero rows return the
            ' empty value created above.
            While rd.Read()
                With p
                    .codice = code
                    .denominazione = rd("DENOMINAZIONE")
                End With
                post = p
            End While

            rd.Close()
            GestioneDB.KillConn(conn)

            Return post

        End Using

    End Function

    ''' <summary>
    ''' VAT rate code and description on the shared _conn, returned as the local Aliquota structure.
    ''' Zero rows give an empty pair.
    ''' </summary>
    Private Function GetFullAliquotaByCode(ByVal code As String) As Aliquota
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim a As Aliquota
        Dim ali As Aliquota

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_ALIQUOTA_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        a = New Aliquota
        ali = New Aliquota
        While rd.Read()
            With a
                .codice = code
                .denominazione = CType(rd("DENOMINAZIONE"), String)
            End With
            ali = a
        End While
        rd.Close()
        GestioneDB.KillConn(_conn)

        'assegno valore a funzione
        Return ali
    End Function

    ''' <summary>
    ''' Full municipality record on the shared _conn, with PROV stored as Provincia and PREF as
    ''' Prefisso.
    ''' </summary>
    Private Function GetFullComuneByCode(ByVal code As String) As _Strutture.Comune
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim _comune As _Strutture.Comune

        If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
        _conn.ConnectionString = GestioneDB.CNS(0)
        _conn.Open()
        cmd = _conn.CreateCommand
        With cmd
            .CommandText = "SP_SELECT_FULL_COMUNE_FROM_CODICE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
        End With
        rd = cmd.ExecuteReader()
        _comune = New _Strutture.Comune
        While rd.Read()
            With _comune
                .Codice = code
                .Descrizione = CType(rd("DESCRIZIONE"), String)
                .CAP = CType(rd("CAP"), String)
                .Provincia = CType(rd("PROV"), String)
                .Prefisso = CType(rd("PREF"), String)
            End With
        End While
        rd.Close()
        GestioneDB.KillConn(_conn)
        'assegno valore a funzione
        Return _comune
    End Function

    ''' <summary>
    ''' Builds a DocumentoForRicerca from the last clicked document row: the number as text, the
    ''' type, and the date as a ddMMyyyy string. Date.Parse uses the current culture, the same
    ''' culture that turned the DATA cell into _dataDoc. When no document row has been clicked,
    ''' _dataDoc is Nothing and Date.Parse throws; there is no Try here.
    ''' </summary>
    Private Function GetIntestazioneDocumentoForResearch() As _Strutture.DocumentoForRicerca
        Dim dataDocumento As Date
        Dim strGiorno As String
        Dim strMese As String
        Dim documento As _Strutture.DocumentoForRicerca

        documento = New _Strutture.DocumentoForRicerca
        documento.Numero = _numeroDoc.ToString
        documento.Tipo = _tipoDoc
        strGiorno = ""
        strMese = ""
        dataDocumento = Date.Parse(_dataDoc)
        ' Example: day 7 and month 9 become "07" and "09", followed by the four-digit year, giving
        ' an eight-character string.
        If dataDocumento.Day.ToString.Length = 1 Then
            strGiorno = "0"
        End If
        strGiorno &= dataDocumento.Day.ToString
        If dataDocumento.Month.ToString.Length = 1 Then
            strMese = "0"
        End If
        strMese &= dataDocumento.Month.ToString
        documento.Data = strGiorno & strMese & dataDocumento.Year.ToString

        Return documento
    End Function

    Public Function GetFullArticoloCompostoPadreByCode(ByVal code As String) As _Strutture.ArticoloCompostoPadre
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim padre As New _Strutture.ArticoloCompostoPadre

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_COMPOSTI_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                With padre
                    .codice = code
                    .descrizione = CType(rd("DESCRIZIONE"), String)
                End With
            End While
            rd.Close()

            'articoli figli
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODECOMPOSTO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            rd = cmd.ExecuteReader()
            While rd.Read()
                ' Rows with an empty or NULL CODICE are skipped, since ToString turns DBNull into
                ' an empty string. Each kept row grows the array by one and is written at its new
                ' last index.
                If rd("CODICE").ToString <> "" Then
                    aggiungiElementoMatriceArticoliFigli(padre.articoliFigli)
                    padre.articoliFigli(UBound(padre.articoliFigli)).codice = CType(rd("CODICE"), String)
                    padre.articoliFigli(UBound(padre.articoliFigli)).descrizione = CType(rd("DESCRIZIONE"), String)
                    padre.articoliFigli(UBound(padre.articoliFigli)).udmAcquisto = CType(rd("UNITA"), String)
                    padre.articoliFigli(UBound(padre.articoliFigli)).composto = CType(rd("ARTICOLOCOMPOSTO"), Boolean)
                    padre.articoliFigli(UBound(padre.articoliFigli)).quantitaInUDMA = CType(rd("QUANTITAINUDMA"), Decimal)
                    padre.articoliFigli(UBound(padre.articoliFigli)).scartoInUDMA = CType(rd("SCARTOINUDMA"), Decimal)
                End If
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return padre
    End Function

    ''' <summary>
    ''' Grows the array by one slot and keeps the existing elements. Example: Nothing becomes a
    ''' one-element array with upper bound 0, and upper bound 2 becomes upper bound 3. ByRef lets
    ''' the caller's field receive the new array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceArticoliFigli(ByRef matriceOggetti() As _Strutture.ArticoloCompostoFiglio)
        Dim indice As Integer = 0

        If Not IsNothing(matriceOggetti) Then
            indice = UBound(matriceOggetti) + 1
        End If
        ReDim Preserve matriceOggetti(indice)

    End Sub

    ''' <summary>
    ''' Reads one child row, and with several matching rows the last one wins. codice is first set
    ''' from CODICE and then overwritten with the code passed in, and descrizione is read twice.
    ''' </summary>
    Public Function GetFullArticoloCompostoFiglioByCode(ByVal code As String) As _Strutture.ArticoloCompostoFiglio
        Dim conn As SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim figlio As New _Strutture.ArticoloCompostoFiglio

        conn = Nothing
        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            'preparo comando
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            End With
            'eseguo la query
            rd = cmd.ExecuteReader()
            'prendo dati
            While rd.Read()
                If rd("CODICE").ToString <> "" Then
                    With figlio
                        .codice = CType(rd("CODICE"), String)
                        .descrizione = CType(rd("DESCRIZIONE"), String)
                        .udmAcquisto = CType(rd("UNITA"), String)
                        .composto = CType(rd("ARTICOLOCOMPOSTO"), Boolean)
                        .quantitaInUDMA = CType(rd("QUANTITAINUDMA"), Decimal)
                        .scartoInUDMA = CType(rd("SCARTOINUDMA"), Decimal)
                        .codice = code
                        .descrizione = CType(rd("DESCRIZIONE"), String)
                    End With
                End If
            End While
            'chiudo connesssione
            rd.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try

        Return figlio
    End Function

#End Region

End Class
