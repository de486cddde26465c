' Builds the print-selection window for master-data listings: the operator checks one report radio
' button, can narrow it with one filter picked through a modal search dialog, and presses the run
' button. Report radio handlers enable or lock filter groups and force the sector filter back on.
' Filter radio handlers record a numeric kind in _filtro and clear the previous filter's code.
' Search buttons copy the shared _codiceTrovato/_descrizioneTrovata buffer, which the public
' BufferRicerca setter fills, once their dialog closes. _bnEsegui_Click turns the checked report
' into a number, then either opens ReportViewer with the collected codes or, for two reports,
' loads a stored-procedure DataTable into NuovaReportViewer.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Public Class A090_StampeAnagrafiche

#Region " Other "

    ''' <summary>
    ''' Rescaler built in the constructor from a 1024×768 reference screen and this form's 480×580
    ''' size. FormClosed disposes it and sets it to Nothing, so nothing may use it after the window
    ''' closes.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A090_StampeAnagrafiche"

    ' Prefisso usato nello sviluppo per identificare eventuali messaggi 
    ' non ancora localizzati:
    ' PER GLI OPERATORI I MESSAGGI DI ERRORE DEVONO ESSERE ESPLICATIVI
    ' DI COME USARE IL PROGRAMMA.
    ' QUINDI NON ABBREVIARE PAROLE, LASCIARE GLI ACCENTI, LE MAIUSCOLE.
    Private Const MSGPREFX As String = "0063"

    ' form di contenimento dei pannelli figli 
    Private _contenitoreMDI As Form = Nothing

    ' form che ha chiamato questa scheda 
    Private _chiamante As Form = Nothing

    ' offset per riposizionare form
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' Both offsets are added to the title-bar height and border width handed to
    ''' RidimensionamentoForm. When there is no MDI container, the constructor resets them to 0
    ''' before that call.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0
#End Region

    ' dataset 
    Dim _ds As DataSet

    ' data adapter 
    Dim _da As SqlClient.SqlDataAdapter

    ' connessione al database 
    Dim _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' Holds the viewer for the latest run only. _bnEsegui_Click replaces it on each run except the
    ''' reorder-parameter and price-list reports, which build their own NuovaReportViewer instead.
    ''' </summary>
    Dim frmViewer As ReportViewer

    Private _codiceTrovato As String = ""
    ''' <summary>
    ''' Description half of the buffer. Each search button copies it straight into its filter
    ''' textbox, so an empty value blanks that box.
    ''' </summary>
    Private _descrizioneTrovata As String = ""
    Private _tipoStatistica As Integer

    ''' <summary>
    ''' Order matters here. InitializeComponent must run before CaricaTesti, which writes captions
    ''' into the designer controls, and the MDI decision must come before the rescaler, which reads
    ''' the offsets that decision may have zeroed. Exceptions are logged and swallowed, so the
    ''' caller still gets a form back, perhaps only partly set up.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Setto le dimensioni SOLO sulla form di contenimento, e NON su quella che
            ' viene contenuta (come avveniva per i dialog). Poichè la mia
            ' applicazione necessita di form figlie ridimensionabili, e non di dialoghi,
            ' le dimensioni verranno BLOCCATE tramite la proprietà MinimumSize e
            ' MaximumSize sulle singole Form.
            With Me
                ' Setto le dimensioni.
                .Width = 480
                ' The 480×580 size set here is also passed as the last two arguments of
                ' RidimensionamentoForm below; keep both pairs equal when changing the window
                ' size.
                .Height = 580

                ' 27 Dic 11
                .Font = New Font(.Font.FontFamily, _
                                    Convert.ToSingle(8.25D), _
                                    .Font.Style)

                ' Setto la posizione (uguale per tutti)
                .Location = New Point(0, 0)

                ' Attacco al padre se specificato e esistente.
                If Not IsNothing(._contenitoreMDI) Then
                    ' With a container, the form opens as an MDI child at the container's top-left
                    ' corner, and the offsets passed in shift the rescaler's origin.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' As a standalone window there is no MDI frame to compensate for, so both
                    ' offsets are zeroed before the rescaler reads them.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' RIDIMENSIONAMENTO per super-prova
            _CLSrescaleForm = _
                New RidimensionamentoForm(Me, _
                                          1024, _
                                          768, _
                                          _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                          _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                          _VG_SCALING_bordoHeightFTW, _
                                          _VG_SCALING_offsetFonts, _
                                          _VG_SCALING_antisbordo, _
                                          480, _
                                          580)

            ' carico immagini nei bottoni
            Me.CaricaImmagini()

            ' carico le stringhe risorsa per l'internazionalizzazione
            Me.CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' instanzio DataSet
            _ds = New DataSet

        Catch ex As Exception
            ' Errors are only reported through Msg.Err with the shared error root and mode, the
            ' same pattern most methods of this form follow.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Fills the window title and the captions of the report, filter, group and button controls
    ''' from _DG, using keys in the 0063 series that match MSGPREFX. The title gets three leading
    ''' spaces. It runs once, from the constructor, after the controls exist.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG("00630001") ' nome del programma per la lista programmi dell'utente
                ._rbGruppi.Text = _DG("00630002")
                ._gbStatistiche.Text = _DG("00630003")
                ._rbArticoli.Text = _DG("00630004")
                ._rbConfezioni.Text = _DG("00630005")
                ._rbMarche.Text = _DG("00630006")
                ._rbFornitori.Text = _DG("00630007")
                ._rbCategorie.Text = _DG("00630008")
                ._rbSettori.Text = _DG("00630009")
                ._rbClienti.Text = _DG("00630010")
                ._rbVettori.Text = _DG("00630011")
                ._rbEmittentiBP.Text = _DG("00630012")
                ._rbTurni.Text = _DG("00630014")
                ._rbOperatori.Text = _DG("00630015")
                ._rbAnaEdicola.Text = _DG("00630016")
                ._gbFiltri.Text = _DG("00630017")
                ._rbSettore.Text = _DG("00630018")
                ._bnSettore.Text = _DG("00630019")
                ._rbGruppo.Text = _DG("00630020")
                ._bnGruppo.Text = _DG("00630021")
                ._rbCategoria.Text = _DG("00630022")
                ._bnCategoria.Text = _DG("00630023")
                ._rbProdotti.Text = _DG("00630024")
                ._bnProdotti.Text = _DG("00630025")
                ._rbFornitore.Text = _DG("00630026")
                ._bnFornitore.Text = _DG("00630027")
                ._rbReparti.Text = _DG("00630028")
                ._bnReparti.Text = _DG("00630029")
                ._rbAliquoteIva.Text = _DG("00630030")
                ._bnAliquoteIva.Text = _DG("00630031")
                ._rbMarca.Text = _DG("00630032")
                ._bnMarche.Text = _DG("00630033")
                ._rbEdicola.Text = _DG("00630034")
                ._bnEdicola.Text = _DG("00630035")
                ._bnEsegui.Text = _DG("00630036")
                ._lblOutOperazione.Text = _DG("00630037")
                ' bnAnnulla_Click later replaces this caption with the text for key 00630501 after
                ' a reset. Nothing here sets it back until the form is built again.
                ._bnAnnulla.Text = _DG("00630038")
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#Region " Chiusura Maschera "
    ''' <summary>
    ''' Asks for confirmation only when some TextBox or ComboBox holds text, and answering no
    ''' cancels the close. When nothing is typed, or when the check throws and is logged, the window
    ''' closes without asking.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Me.CheckSomeTextIsNotEmpty Then
                If Not Msg.Question(_DG("88880516") & vbCrLf & _
                                    _DG("88880517")) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Runs once the window has closed. It releases the rescaler, then calls
    ''' F_Application.Clean_GC; a False result is raised as an exception only so that it reaches the
    ''' same Msg.Err logging.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' killo il form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' This button does two jobs. When some input holds text and the operator confirms, it empties
    ''' the inputs, drops every filter code and relabels itself, leaving the form open. When nothing
    ''' is typed, it closes the form. So on a filled form the first click clears, and a second click
    ''' closes, provided the clearing left no text behind.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If Me.CheckSomeTextIsNotEmpty Then

                If Msg.Question(_DG("88880514") & vbCrLf & _
                                _DG("88880515")) Then

                    ' CANCELLO tutto gli updown di qualunque tipo
                    Me.Clear(_rbArticoli)

                    ' annullo i filtri
                    ResetFilters()

                    ' The new caption only tells the operator the next step. Whether the next
                    ' click closes the form depends on CheckSomeTextIsNotEmpty alone, not on this
                    ' caption.
                    _bnAnnulla.Text = _DG("00630501")
                    Exit Sub
                Else
                    Exit Sub
                End If
            Else
                ' Close raises Me_Closing, whose identical check finds no text and so does not ask
                ' a second time.
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Write-only entry point for a search result. It copies Codice and Descrizione into the shared
    ''' buffer, which the search-button handlers read once their modal dialog returns.
    ''' </summary>
    Public WriteOnly Property BufferRicerca() As _Strutture.RisultatiRicercaGenerica
        Set(value As _Strutture.RisultatiRicercaGenerica)
            Try
                _codiceTrovato = value.Codice
                _descrizioneTrovata = value.Descrizione
            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Empties the inputs through OLD_FUNCTION.ClearInput unless clean is False, then moves focus
    ''' to startObject. Because startObject is typed Object, Focus is a late-bound call resolved at
    ''' run time.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        'cancello tutti i controlli di input
        If clean Then _
            OLD_FUNCTION.ClearInput(Me)

        startObject.Focus()
    End Sub
    ''' <summary>
    ''' Refills a ComboBox from the first column of a DataTable, with an empty item at index 0
    ''' followed by the rows' text in table order. Duplicate values are kept, and any exception is
    ''' logged, which can leave the list partly filled.
    ''' </summary>
    Private Sub LoadCombo(ByVal c As ComboBox, ByVal tb As DataTable)
        Dim r As DataRow
        Try
            c.Items.Clear()
            c.Items.Add("")
            For Each r In tb.Rows
                If Not IsNothing(r.Item(0).ToString()) Then
                    c.Items.Add(r.Item(0).ToString())
                End If
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Reports whether any TextBox or ComboBox shows text, looking at controls placed directly on
    ''' the form and one level inside each GroupBox; deeper nesting is not visited. Types are
    ''' compared by exact full name, so subclasses of TextBox or ComboBox never count. If an
    ''' exception is logged, the function ends without a Return and yields False, the Boolean
    ''' default.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            ' cerco tutte le textbox e le combobox SE ANCHE UNA SOLA
            ' è non vuota restituisco params_notvoid = true.
            For Each v As System.Windows.Forms.Control In Me.Controls
                ' A GroupBox is searched through its own children only. For example, a TextBox
                ' holding "X" inside any GroupBox makes the function return True at once.
                If v.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each a As System.Windows.Forms.Control In v.Controls
                        If a.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        a.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If a.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next a
                Else
                    ' Any other top-level control starts a scan of the whole top-level collection,
                    ' which picks up a TextBox or ComboBox placed directly on the form. The answer
                    ' is the same whichever control starts that scan.
                    For Each ctl As System.Windows.Forms.Control In Me.Controls
                        If ctl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                         ctl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If ctl.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next ctl
                End If
            Next v

            ' Reached only when no examined control held text, including on a form with no
            ' controls at all.
            Return False
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Function

#Region " Sub per tipo stampa"
    Dim _codSettore As String = ""
    Dim _codGruppo As String = ""
    Dim _codCategoria As String = ""
    Dim _codProdotto As String = ""
    Dim _codFornitore As String = ""
    Dim _codReparto As String = ""
    Dim _codAliquotaIva As String = ""
    Dim _codMarca As String = ""
    Dim _codEdicola As String = ""
    Dim _filtro As Byte = 0 'per comodità si fa un coppia con _codiceTrovato da qui mi leggo il codice del filtro
    ' questa procedura serve a togliere tutti i filtri esistenti
    Private Sub ResetFilters()
        ' The per-filter codes and the shared search result are cleared here. _filtro keeps its
        ' value, as the filter's radio button stays checked.
        _codiceTrovato = ""
        _descrizioneTrovata = ""
        _codSettore = ""
        _codGruppo = ""
        _codCategoria = ""
        _codProdotto = ""
        _codFornitore = ""
        _codAliquotaIva = ""
        _codReparto = ""
        _codMarca = ""
        _codEdicola = ""
    End Sub

    ''' <summary>
    ''' Each search button follows three steps: check its filter radio, open
    ''' Z010_RicercaGeneralizzata modally on one table (here SETTORI, with the Settore return kind),
    ''' then copy the shared buffer into its own code field and textbox. If the radio was already
    ''' checked, no CheckedChanged fires, so a dialog closed without a choice leaves the previous
    ''' code and description in place.
    ''' </summary>
    Private Sub _bnSettore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSettore.Click
        Try
            ' Checking the radio first matters. If this unchecks another filter radio, that
            ' radio's handler empties the shared buffer and its own code, so a code found for
            ' another filter cannot be copied here; _rbSettore's own handler then sets _filtro to
            ' 1.
            _rbSettore.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "SETTORI", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codSettore = _codiceTrovato
            ' Assigned without a test, so when the buffer is empty the textbox is cleared as well.
            _txtSettore.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for groups: table GRUPPI with the GruppoMerceologico return kind, result stored
    ''' in _codGruppo, and _filtro set to 2 by the radio handler when the check changes.
    ''' </summary>
    Private Sub _bnGruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnGruppo.Click
        Try
            _rbGruppo.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "GRUPPI", _Enumerazioni.ValueCallerToReturned.GruppoMerceologico, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codGruppo = _codiceTrovato
            _txtGruppo.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for categories: table CATEGORIE, result in _codCategoria, _filtro 3 through
    ''' _rbCategoria's handler.
    ''' </summary>
    Private Sub _bnCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCategoria.Click
        Try
            _rbCategoria.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CATEGORIE", _Enumerazioni.ValueCallerToReturned.Categoria, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codCategoria = _codiceTrovato
            _txtCategoria.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for products. The table name ARTICOLIFORNITORI is held in quale and sent with
    ''' the Articolo return kind; the result goes to _codProdotto, and _filtro becomes 4.
    ''' </summary>
    Private Sub _bnProdotti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnProdotti.Click
        Try
            _rbProdotti.Checked = True
            Dim quale As String = "ARTICOLIFORNITORI"

            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, quale, _Enumerazioni.ValueCallerToReturned.Articolo, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codProdotto = _codiceTrovato
            _txtProdotti.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for suppliers: table FORNITORI, result in _codFornitore, _filtro 5 through
    ''' _rbFornitore's handler.
    ''' </summary>
    Private Sub _bnFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnFornitore.Click
        Try
            _rbFornitore.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "FORNITORI", _Enumerazioni.ValueCallerToReturned.Fornitore, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codFornitore = _codiceTrovato
            _txtFornitore.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for departments: table REPARTI with the Reparti return kind; the description
    ''' lands in _txtReparti.
    ''' </summary>
    Private Sub _bnReparti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnReparti.Click
        Try
            _rbReparti.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "REPARTI", _Enumerazioni.ValueCallerToReturned.Reparti, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codReparto = _codiceTrovato
            _txtReparti.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for VAT rates: table ALIQUOTE with the AliquotaIva return kind; the description
    ''' lands in _txtAliquoteIva.
    ''' </summary>
    Private Sub _bnAliquoteIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAliquoteIva.Click
        Try
            _rbAliquoteIva.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ALIQUOTE", _Enumerazioni.ValueCallerToReturned.AliquotaIva, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codAliquotaIva = _codiceTrovato
            _txtAliquoteIva.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for brands, driven by _rbMarca: table MARCHE, result in _codMarca, _filtro 6
    ''' through _rbMarca's handler.
    ''' </summary>
    Private Sub _bnMarche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMarche.Click
        Try
            _rbMarca.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "MARCHE", _Enumerazioni.ValueCallerToReturned.Marca, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codMarca = _codiceTrovato
            _txtMarche.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the newsstand filter: table TESTATE with the ArticoloEdicola return kind;
    ''' the description lands in _txtEdicola.
    ''' </summary>
    Private Sub _bnEdicola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEdicola.Click
        Try
            _rbEdicola.Checked = True
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "TESTATE", _Enumerazioni.ValueCallerToReturned.ArticoloEdicola, _Enumerazioni.ModalityQuery.StampeForm, "")

            ricerca.ShowDialog(Me)
            ' Se ho trovato qualcosa in locale (ArtiColoCo, per esempio).
            If Not IsNothing(_codiceTrovato) Then _codMarca = _codiceTrovato
            _txtEdicola.Text = _descrizioneTrovata

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Fires on both uncheck and check. Losing the check empties the shared buffer, the sector
    ''' textbox and _codSettore; gaining it sets _filtro to 1. Example: moving from sector to group
    ''' within the same container runs this with Checked False, which clears the sector choice, and
    ''' then _rbGruppo's handler sets _filtro to 2.
    ''' </summary>
    Private Sub _rbSettore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbSettore.CheckedChanged
        If Not _rbSettore.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtSettore.Text = ""
            _codSettore = ""
        End If
        If CType(sender, RadioButton).Checked Then _filtro = 1
    End Sub
    ''' <summary>
    ''' Group counterpart: on uncheck it clears the buffer, _txtGruppo and _codGruppo; on check it
    ''' sets _filtro to 2.
    ''' </summary>
    Private Sub _rbGruppo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbGruppo.CheckedChanged
        If Not _rbGruppo.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtGruppo.Text = ""
            _codGruppo = ""
        End If
        If CType(sender, RadioButton).Checked Then _filtro = 2
    End Sub

    ''' <summary>
    ''' Category counterpart: on uncheck it clears the buffer, _txtCategoria and _codCategoria; on
    ''' check it sets _filtro to 3.
    ''' </summary>
    Private Sub _rbCategoria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbCategoria.CheckedChanged
        If Not _rbCategoria.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtCategoria.Text = ""
            _codCategoria = ""
        End If
        If CType(sender, RadioButton).Checked Then _filtro = 3
    End Sub
    ''' <summary>
    ''' Product counterpart: on uncheck it clears the buffer, _txtProdotti and _codProdotto; on
    ''' check it sets _filtro to 4.
    ''' </summary>
    Private Sub _rbProdotti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbProdotti.CheckedChanged
        If Not _rbProdotti.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtProdotti.Text = ""
            _codProdotto = ""
        End If
        If CType(sender, RadioButton).Checked Then _filtro = 4
    End Sub
    ''' <summary>
    ''' Supplier counterpart: on uncheck it clears the buffer, _txtFornitore and _codFornitore; on
    ''' check it sets _filtro to 5.
    ''' </summary>
    Private Sub _rbFornitore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbFornitore.CheckedChanged
        If Not _rbFornitore.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtFornitore.Text = ""
            _codFornitore = ""
        End If
        If CType(sender, RadioButton).Checked Then _filtro = 5
    End Sub
    ''' <summary>
    ''' Department counterpart of the uncheck clearing: it empties the shared buffer, _txtReparti
    ''' and _codReparto.
    ''' </summary>
    Private Sub _rbReparti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbReparti.CheckedChanged
        If Not _rbReparti.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtReparti.Text = ""
            _codReparto = ""
        End If
    End Sub
    ''' <summary>
    ''' VAT-rate counterpart of the uncheck clearing: it empties the shared buffer, _txtAliquoteIva
    ''' and _codAliquotaIva.
    ''' </summary>
    Private Sub _rbAliquoteIva_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbAliquoteIva.CheckedChanged
        If Not _rbAliquoteIva.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtAliquoteIva.Text = ""
            _codAliquotaIva = ""
        End If
    End Sub
    ''' <summary>
    ''' Brand counterpart: on uncheck it clears the buffer, _txtMarche and _codMarca; on check it
    ''' sets _filtro to 6.
    ''' </summary>
    Private Sub _rbMarca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbMarca.CheckedChanged
        If Not _rbMarca.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtMarche.Text = ""
            _codMarca = ""
        End If
        If CType(sender, RadioButton).Checked Then _filtro = 6

    End Sub
    ''' <summary>
    ''' Newsstand counterpart of the uncheck clearing: it empties the shared buffer, _txtEdicola and
    ''' _codEdicola.
    ''' </summary>
    Private Sub _rbEdicola_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbEdicola.CheckedChanged
        If Not _rbEdicola.Checked Then
            _codiceTrovato = ""
            _descrizioneTrovata = ""
            _txtEdicola.Text = ""
            _codEdicola = ""
        End If
        ' il CODICE LO LEGGO SOLO CON IL FILTRO DELL'EDICOLA SELEZIONATO 
        ' PER QUESTO TOLGO IL CHECK DEL SC MARCHE
    End Sub

#End Region

#Region " Gestione filtri "
    ''' <summary>
    ''' Articles report: the filters from sector to brand are enabled and the newsstand filter is
    ''' locked. The handler ignores Checked, so it also runs when _rbArticoli loses its check; the
    ''' enabling that stays on screen is the one set by whichever report handler runs last.
    ''' </summary>
    Private Sub _rbArticoli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbArticoli.CheckedChanged
        With Me
            ' Forcing sector as the filter resets the selection. If another filter radio in the
            ' same container was checked, it is unchecked, which clears its code and the shared
            ' buffer, and _filtro becomes 1. Example: category chosen (_filtro 3) with a code,
            ' then Articoli checked, leaves _filtro at 1 and _codCategoria empty.
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = True
            ._txtSettore.Enabled = True
            ._bnSettore.Enabled = True

            ._rbGruppo.Enabled = True
            ._txtGruppo.Enabled = True
            ._bnGruppo.Enabled = True

            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True

            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True

            ._rbFornitore.Enabled = True
            ._txtFornitore.Enabled = True
            ._bnFornitore.Enabled = True

            ._rbReparti.Enabled = True
            ._txtReparti.Enabled = True
            ._bnReparti.Enabled = True

            ._rbAliquoteIva.Enabled = True
            ._txtAliquoteIva.Enabled = True
            ._bnAliquoteIva.Enabled = True

            ._rbMarca.Enabled = True
            ._txtMarche.Enabled = True
            ._bnMarche.Enabled = True

            ' The newsstand filter is locked here, as it is by each report handler in this region.
            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Packs report: same enabling as articles, with sector through brand open and the newsstand
    ''' filter locked, after forcing the sector filter back on.
    ''' </summary>
    Private Sub _rbConfezioni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbConfezioni.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = True
            ._txtSettore.Enabled = True
            ._bnSettore.Enabled = True

            ._rbGruppo.Enabled = True
            ._txtGruppo.Enabled = True
            ._bnGruppo.Enabled = True

            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True

            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True

            ._rbFornitore.Enabled = True
            ._txtFornitore.Enabled = True
            ._bnFornitore.Enabled = True

            ._rbReparti.Enabled = True
            ._txtReparti.Enabled = True
            ._bnReparti.Enabled = True

            ._rbAliquoteIva.Enabled = True
            ._txtAliquoteIva.Enabled = True
            ._bnAliquoteIva.Enabled = True

            ._rbMarca.Enabled = True
            ._txtMarche.Enabled = True
            ._bnMarche.Enabled = True

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The brands report offers no filter: every filter radio, textbox and button is locked.
    ''' _rbSettore is still checked first, so the earlier filter choice and its code are cleared.
    ''' </summary>
    Private Sub _rbMarche_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbMarche.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The suppliers report locks every filter in the same way after resetting the choice to
    ''' sector.
    ''' </summary>
    Private Sub _rbFornitori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbFornitori.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The categories report locks every filter after resetting the choice to sector.
    ''' </summary>
    Private Sub _rbCategorie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbCategorie.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The groups report locks every filter after resetting the choice to sector.
    ''' </summary>
    Private Sub _rbGruppi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbGruppi.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The sectors report locks every filter, including the sector filter it has just checked.
    ''' </summary>
    Private Sub _rbSettori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbSettori.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The customers report locks every filter after resetting the choice to sector.
    ''' </summary>
    Private Sub _rbClienti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbClienti.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The carriers report locks every filter after resetting the choice to sector.
    ''' </summary>
    Private Sub _rbVettori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbVettori.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The meal-voucher issuers report locks every filter after resetting the choice to sector.
    ''' </summary>
    Private Sub _rbEmittentiBP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbEmittentiBP.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    Private Sub _rbBanche_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The shifts report locks every filter after resetting the choice to sector.
    ''' </summary>
    Private Sub _rbTurni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbTurni.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The operators report locks every filter after resetting the choice to sector.
    ''' </summary>
    Private Sub _rbOperatori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbOperatori.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' The newsstand registry report locks every filter, including the newsstand one, after
    ''' resetting the choice to sector.
    ''' </summary>
    Private Sub _rbAnaEdicola_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbAnaEdicola.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = False
            ._txtSettore.Enabled = False
            ._bnSettore.Enabled = False

            ._rbGruppo.Enabled = False
            ._txtGruppo.Enabled = False
            ._bnGruppo.Enabled = False

            ._rbCategoria.Enabled = False
            ._txtCategoria.Enabled = False
            ._bnCategoria.Enabled = False

            ._rbProdotti.Enabled = False
            ._txtProdotti.Enabled = False
            ._bnProdotti.Enabled = False

            ._rbFornitore.Enabled = False
            ._txtFornitore.Enabled = False
            ._bnFornitore.Enabled = False

            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = False
            ._txtMarche.Enabled = False
            ._bnMarche.Enabled = False

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Reorder-parameter report: the sector, group, category, product, supplier and brand filters
    ''' are open, while departments, VAT rates and newsstand are locked. The chosen filter reaches
    ''' SP_READ_PARAMETRI_RIODINO as the _filtro and _codiceTrovato pair, not through the per-filter
    ''' code fields.
    ''' </summary>
    Private Sub _rb_parametriRiordino_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_parametriRiordino.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = True
            ._txtSettore.Enabled = True
            ._bnSettore.Enabled = True


            ._rbGruppo.Enabled = True
            ._txtGruppo.Enabled = True
            ._bnGruppo.Enabled = True


            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True


            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True


            ._rbFornitore.Enabled = True
            ._txtFornitore.Enabled = True
            ._bnFornitore.Enabled = True


            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = True
            ._txtMarche.Enabled = True
            ._bnMarche.Enabled = True

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Price-list report: same filter set as the reorder parameters. The choice reaches
    ''' SP_REPORT_LISTINI as the _filtro and _codiceTrovato pair.
    ''' </summary>
    Private Sub _rb_Listini_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_Listini.CheckedChanged
        With Me
            ._rbSettore.Checked = True

            ._rbSettore.Enabled = True
            ._txtSettore.Enabled = True
            ._bnSettore.Enabled = True


            ._rbGruppo.Enabled = True
            ._txtGruppo.Enabled = True
            ._bnGruppo.Enabled = True


            ._rbCategoria.Enabled = True
            ._txtCategoria.Enabled = True
            ._bnCategoria.Enabled = True


            ._rbProdotti.Enabled = True
            ._txtProdotti.Enabled = True
            ._bnProdotti.Enabled = True


            ._rbFornitore.Enabled = True
            ._txtFornitore.Enabled = True
            ._bnFornitore.Enabled = True


            ._rbReparti.Enabled = False
            ._txtReparti.Enabled = False
            ._bnReparti.Enabled = False

            ._rbAliquoteIva.Enabled = False
            ._txtAliquoteIva.Enabled = False
            ._bnAliquoteIva.Enabled = False

            ._rbMarca.Enabled = True
            ._txtMarche.Enabled = True
            ._bnMarche.Enabled = True

            ._rbEdicola.Enabled = False
            ._txtEdicola.Enabled = False
            ._bnEdicola.Enabled = False
        End With
    End Sub

#End Region


    ' procedura che ha il compito di eseguire la stampa richiesta.
    ' le variabili usate corrispondono a tipi di stampa.
    <MTAThread()> Private Sub _bnEsegui_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnEsegui.Click
        ' Runs the chosen report. Path keeps the working directory from before the viewer is
        ' shown, so it can be put back afterwards.
        Dim Path As String
        Try
            ' seleziono il report da eseguire
            Select Case getCodiceStatisticaRichiesta()

                ' The codes come from getCodiceStatisticaRichiesta in steps of ten. Each case from
                ' 10 to 140 only builds a ReportViewer for its report kind; the shared code after
                ' the Select configures and shows it.
                Case 10 ' articoli
                    ' l'apertura della finestra avviene direttamente dentro la classe frmViewer
                    ' con il costruttore che riceve il parametro tipo enumerativo del report
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_ARTICOLI)

                Case 20 ' confezioni
                    ' l'apertura della finestra avviene direttamente dentro la classe frmViewer
                    ' con il costruttore che riceve il parametro tipo enumerativo del report
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_CONFEZIONI)

                Case 30 ' marche
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_MARCHE)

                Case 40 ' fornitori
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_FORNITORI)

                Case 50 ' categorie
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_CATEGORIE)

                Case 60 ' gruppi
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_GRUPPI)

                Case 70 ' settori
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_SETTORI)

                Case 80 ' clienti
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_CLIENTI)

                Case 90 ' vettori
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_VETTORI)

                Case 100 ' Emittenti Buoni Pasto 
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_EMITTENTIBP)

                Case 120 ' Turni
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_TURNI)

                Case 130 ' Operatori
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_OPERATORI)

                Case 140 ' Anagrafica edicola
                    frmViewer = New ReportViewer(_Enumerazioni.Report.ANAGRAFICA_EDICOLA)

                ' The two stored-procedure reports open their own modal viewer and leave here,
                ' skipping the filter copy below. They read _filtro and _codiceTrovato instead.
                Case 150 ' parametri Riordino
                    Call parametriRiordino()
                    Exit Sub

                Case 160 ' listini
                    Call listini()
                    Exit Sub


                ' 0 means no report radio is checked, so an error text is shown and nothing runs.
                Case Else
                    Msg.Err(_DG("00630503"), True)
                    Exit Sub

            End Select

            'aggiunto condizioni ulteriori di ricerca per stampa disposizioni 
            frmViewer.codSettore = _codSettore
            ' Each per-filter code goes to the viewer. Because unchecking a filter radio clears
            ' its code, usually only the checked filter's code is non-empty.
            frmViewer.codGruppo = _codGruppo
            frmViewer.codCategoria = _codCategoria
            frmViewer.codProdotto = _codProdotto
            frmViewer.codFornitore = _codFornitore
            frmViewer.codAliquotaiva = _codAliquotaIva
            frmViewer.codReparto = _codReparto
            frmViewer.codMarca = _codMarca
            'Variabili aggiunte per la visualizzazione nella stampa
            ' Qui faccio la cosa in didascalica ma si presta a un uso strutturato di una ComboBox
            frmViewer.descProdotto = _txtProdotti.Text

            ' The wait cursor and the status label stay on only while the viewer is being made
            ' visible.
            Cursor.Current = Cursors.WaitCursor
            _lblOutOperazione.Visible = True
            Path = System.IO.Directory.GetCurrentDirectory()

            ' visualizzo il frmViewer
            frmViewer.Visible = True
            ' Puts back the directory saved before the viewer was shown, so relative paths used
            ' elsewhere keep resolving against the same folder.
            System.IO.Directory.SetCurrentDirectory(Path)
            _lblOutOperazione.Visible = False
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ' Torna il codice della richiesta per lanciare il report.
    ' Si può usare il codice, così come la descrizione per
    ' distinguerla formalmente e in maniera veloce.
    Private Function getCodiceStatisticaRichiesta() As Integer
        ' Tests the report radios in a fixed order and returns the first match: 10 to 100 in tens,
        ' then 120, 130, 140, 150 and 160. With none checked it returns 0, which _bnEsegui_Click
        ' rejects. Example: _rbClienti checked gives 80 and the ANAGRAFICA_CLIENTI report.
        Dim toReturn As Integer = 0
        With Me
            If ._rbArticoli.Checked Then
                toReturn = 10
            ElseIf ._rbConfezioni.Checked Then
                toReturn = 20
            ElseIf ._rbMarche.Checked Then
                toReturn = 30
            ElseIf ._rbFornitori.Checked Then
                toReturn = 40
            ElseIf _rbCategorie.Checked Then
                toReturn = 50
            ElseIf _rbGruppi.Checked Then
                toReturn = 60
            ElseIf _rbSettori.Checked Then
                toReturn = 70
            ElseIf _rbClienti.Checked Then
                toReturn = 80
            ElseIf _rbVettori.Checked Then
                toReturn = 90
            ElseIf _rbEmittentiBP.Checked Then
                toReturn = 100
            ElseIf _rbTurni.Checked Then
                toReturn = 120
            ElseIf _rbOperatori.Checked Then
                toReturn = 130
            ElseIf _rbAnaEdicola.Checked Then
                toReturn = 140
            ElseIf _rb_parametriRiordino.Checked Then
                toReturn = 150
            ElseIf _rb_Listini.Checked Then
                toReturn = 160

            End If
        End With

        Return toReturn
    End Function


#Region " PARAMETRI RIORDINO "


    ' CALL REPORT STAMPA PARAMETRI RIORDINO 
    ' 
    '*************************************************

    Private Sub parametriRiordino()


        ' Builds two report parameters, the owner name and the company name, loads one DataTable
        ' into a DataSet named SETDATI_2, and shows the template in a modal NuovaReportViewer. Any
        ' failure, including one rethrown by the data loader, is logged and no viewer is shown.
        Try


            ' 1)
            ' Dichiatizione Stringa Script Report Crystal.
            Dim url As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE ANAGRAFICHE Templates\ReportParametriRiordino.rpt"

            ' 1.1)
            ' Dichiatizione del DataSet e dei sui parametri di lanciao verso SP
            Dim parametri(1) As Retail._Strutture.ParametroReport


            ' Assegnazione dei Parametri all'Array
            parametri(0).NomeCampo = "nomeRagioneSociale"
            ' parametri is declared with upper bound 1, so it holds exactly the two entries filled
            ' here.
            parametri(0).Valore = AppParameters.Proprietario

            ' definition data set 
            Dim ds As New DataSet("SETDATI_2")

            ' definition parameter from  SP
            Dim azienda As SqlClient.SqlParameter = Nothing

            ' Creo e dichiaro la Tabella di Testata 
            ds.Tables.Add(GetDatiForparametriRiordino(azienda))

            ' The company value comes from the stored procedure's output parameter, handed back
            ' ByRef by the loader. It can only be read after ds.Tables.Add has run the loader;
            ' before that, azienda is still Nothing.
            parametri(1).NomeCampo = "Azienda"
            parametri(1).Valore = azienda.Value

            ' 2)
            ' 2.1)
            ' Inizializzazione della OGGETTO REPORTVIEWER
            Dim Viewer As New NuovaReportViewer

            'L'utilizzo della classe consente, in primis, di FISSARE il titoloForm, che quindi
            ' resta STATICO. Condizione necessaria (MA NON SUFFICIENTE) affinchè la stampa vada
            ' a buon fine.
            ' Il secondo modo è quello di passargli una stringa come 5 parametro. Questa stringa
            ' sarà il nuovo titolo. Ecco un esempio:
            Viewer.VisualizzaReport(url, parametri, ds, "")

            ' 4)
            Viewer.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub
    Private Function GetDatiForparametriRiordino(ByRef azienda As SqlClient.SqlParameter) As DataTable

        Dim conn As New SqlClient.SqlConnection()
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim dt As New DataTable("REPORT_PARAMETRI_RIORDINO")

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            ' apro la connessione
            conn.Open()

            ' creo e preparo un nuovo DataAdapter
            ' creo un nuovo Command
            cmd = conn.CreateCommand()

            ' preparo il command
            With cmd
                .Parameters.Clear()
                ' A value of 0 removes the command timeout, so a slow procedure is waited for
                ' without limit.
                .CommandTimeout = 0
                .CommandText = "SP_READ_PARAMETRI_RIODINO"
                .CommandType = CommandType.StoredProcedure

                ' Company key and workstation go in as fixed-length NChar values of 3 and 16.
                ' AddParameter returns the SqlParameter it creates, which is kept only for
                ' @AZIENDA.
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 16)
                azienda = AddParameter(cmd, "@AZIENDA", ParameterDirection.Output, String.Empty, SqlDbType.NVarChar, 100)
                ' Filter kind from the filter radios (0 if none was ever checked), paired with the
                ' shared search code, which is empty after a reset or after a filter radio was
                ' unchecked.
                AddParameter(cmd, "@tipoFiltro", ParameterDirection.Input, _filtro, SqlDbType.TinyInt, 0)
                AddParameter(cmd, "@codiceFiltro", ParameterDirection.Input, _codiceTrovato, SqlDbType.NChar, 16)

            End With

            ' riempio il DataTable di testata 
            da = New SqlClient.SqlDataAdapter(cmd)
            ' Fill runs the procedure on the connection that is already open and leaves it open,
            ' which is why Finally has to call KillConn.
            da.Fill(dt)

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure alike, so the connection opened above never outlives
            ' this call.
            KillConn(conn)
        End Try

        ' Reached only on success; on failure the rethrow skips this line.
        Return dt

    End Function

#End Region

#Region "LISTINI"


    ' CALL REPORT LISTINI 
    ' 
    '*************************************************

    Private Sub listini()


        ' Mirrors parametriRiordino for the price-list template: the same two parameters, a
        ' SETDATI_2 DataSet and a modal NuovaReportViewer. Any failure is logged and no viewer is
        ' shown.
        Try


            ' 1)
            ' Dichiatizione Stringa Script Report Crystal.
            Dim url As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE ANAGRAFICHE Templates\listini.rpt"

            ' 1.1)
            ' Dichiatizione del DataSet e dei sui parametri di lanciao verso SP
            Dim parametri(1) As Retail._Strutture.ParametroReport


            ' Assegnazione dei Parametri all'Array
            parametri(0).NomeCampo = "nomeRagioneSociale"
            ' The first entry carries the owner name, and the second is filled only once the
            ' loader has produced the company output value.
            parametri(0).Valore = AppParameters.Proprietario

            ' definition data set 
            Dim ds As New DataSet("SETDATI_2")

            ' definition parameter from  SP
            Dim azienda As SqlClient.SqlParameter = Nothing

            ' Creo e dichiaro la Tabella di Testata 
            ds.Tables.Add(GetDatiForListini(azienda))

            parametri(1).NomeCampo = "Azienda"
            ' azienda is set by GetDatiForListini through ByRef. Reading its Value before
            ' ds.Tables.Add has run that loader would hit Nothing.
            parametri(1).Valore = azienda.Value

            ' 2)
            ' 2.1)
            ' Inizializzazione della OGGETTO REPORTVIEWER
            Dim Viewer As New NuovaReportViewer

            'L'utilizzo della classe consente, in primis, di FISSARE il titoloForm, che quindi
            ' resta STATICO. Condizione necessaria (MA NON SUFFICIENTE) affinchè la stampa vada
            ' a buon fine.
            ' Il secondo modo è quello di passargli una stringa come 5 parametro. Questa stringa
            ' sarà il nuovo titolo. Ecco un esempio:
            Viewer.VisualizzaReport(url, parametri, ds, "")

            ' 4)
            Viewer.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub
    Private Function GetDatiForListini(ByRef azienda As SqlClient.SqlParameter) As DataTable

        Dim conn As New SqlClient.SqlConnection()
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim dt As New DataTable("REPORT_LISTINI")

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            ' apro la connessione
            conn.Open()

            ' creo e preparo un nuovo DataAdapter
            ' creo un nuovo Command
            cmd = conn.CreateCommand()

            ' preparo il command
            With cmd
                .Parameters.Clear()
                ' No command timeout, so the call waits as long as the price-list procedure needs.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_LISTINI"
                .CommandType = CommandType.StoredProcedure

                ' The parameter list, names, types and sizes match the reorder-parameter loader,
                ' so one filter choice on screen drives both procedures the same way.
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 16)
                azienda = AddParameter(cmd, "@AZIENDA", ParameterDirection.Output, String.Empty, SqlDbType.NVarChar, 100)
                ' Filter kind and code come from the same _filtro and _codiceTrovato pair the
                ' filter radios and search buttons maintain.
                AddParameter(cmd, "@tipoFiltro", ParameterDirection.Input, _filtro, SqlDbType.TinyInt, 0)
                AddParameter(cmd, "@codiceFiltro", ParameterDirection.Input, _codiceTrovato, SqlDbType.NChar, 16)

            End With

            ' riempio il DataTable di testata 
            da = New SqlClient.SqlDataAdapter(cmd)
            ' Executes the procedure and loads its first result set into dt; the connection stays
            ' open until Finally.
            da.Fill(dt)

        Catch ex As Exception
            Throw ex
        Finally
            ' Releases the connection whether Fill succeeded or threw.
            KillConn(conn)
        End Try

        Return dt

    End Function

#End Region

End Class
