' Code-behind for a Windows Forms window that edits article master data. The constructor sizes the
' form and attaches it to an optional MDI container, localizes captions, applies operator
' permissions and feature settings, then resets every input through Clear. Clear,
' switchAggiornaInserisci and the cancel handler share the module-level state (article code,
' update-mode flag, reorder parameters, temporary package data). Whenever the form is cancelled or
' closed, temporary packages are deleted so none outlive the editing session; on close, the
' rescaler is disposed and a garbage-collection helper is called.
Imports EldeRa.Components
Imports System.IO
Imports Excel = ExcelEngine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Imaging
Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MDI offsets in the same units as the scaling settings; they are added to the title height
    ''' and border width passed to the rescaler, and are zero whenever the form has no MDI
    ''' container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Code of the article being edited; it is emptied on cancel and read back by callers through
    ''' CodiceArticolo.
    ''' </summary>
    Private _codArticolo As String = String.Empty
    Private _isDeleteModeConfezione As Boolean = False
    ''' <summary>
    ''' Single-article quantity, reset to 0 on both cancel paths and on confirmed close.
    ''' </summary>
    Private _qtaArtSingolo As Double = 0
    Private _codFornitore As String = String.Empty
    ''' <summary>
    ''' True while an existing article is being updated; only switchAggiornaInserisci changes it.
    ''' </summary>
    Private _modalitaAggiornamento As Boolean = False
    ''' <summary>
    ''' Reorder parameters for the current article; cancel replaces it with a fresh empty instance
    ''' instead of clearing fields, so no values from the previous article survive.
    ''' </summary>
    Private _entParRiordino As Entita_StrutturaRiordinoArticolo = New Entita_StrutturaRiordinoArticolo("", "", True)
    Private _tipoAgio As Integer = 0
    Private _udmAlDropDown As String = "---"
    ''' <summary>
    ''' Media helper whose info is zeroed on cancel, but only when the "altro" feature setting is
    ''' on.
    ''' </summary>
    Private _mediaClass As GestioneMedias = New GestioneMedias()

    ''' <summary>
    ''' Steps run in order: designer init first so controls exist, then geometry and MDI parent,
    ''' then the rescaler (which needs the final offsets), then texts, data, permissions and the
    ''' initial Clear.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 690
                .Height = 652
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' Without a container the offsets are forced to 0, so a standalone form is not
                ' shifted by MDI chrome it does not have.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            With Me
                ' Built after the offsets are settled, with a 1024x768 reference and a 690x652
                ' base size, matching the size set above.
                ._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 690, 652)
            End With

            CaricaImmagini()
            CaricaTesti()

            _ds = New System.Data.DataSet()
            _codeIdTemporaneoConfezioni = 0

            ' Purchase and sale prices are hidden entirely without permission, while
            ' unit-of-measure fields and weight stay visible but are disabled.
            _lblPrzAcquisto.Visible = Operatore._permessi.ARTICOLI_PREZZOACQUISTO
            _txtPrezzoAcquisto.Visible = Operatore._permessi.ARTICOLI_PREZZOACQUISTO
            _lblPrzVendita.Visible = Operatore._permessi.ARTICOLI_PREZZOVENDITA
            _txtPrezzoVendita.Visible = Operatore._permessi.ARTICOLI_PREZZOVENDITA
            _cmbUdmAcquisto.Enabled = Operatore._permessi.ARTICOLI_UNITAMISURE
            _cmbUdmVendita.Enabled = Operatore._permessi.ARTICOLI_UNITAMISURE
            _cmbUdmRiordino.Enabled = Operatore._permessi.ARTICOLI_UNITAMISURE
            _txtPeso.Enabled = Operatore._permessi.ARTICOLI_UNITAMISURE

            setImpostazioniDefaultScartaConfezioni()

            ' Scale export and barcode creation buttons are hidden together when the scale export
            ' setting is off; otherwise they keep their designer visibility.
            If Not Libreria_Impostazioni._VG_EXPORT_ARTICOLI_BILANCIA_State Then
                _btnEsportaArticoliBilancia.Visible = False
                _btnCreaBarcode.Visible = False
            End If

            _gb_lotti.Visible = Libreria_Impostazioni._VG_LOTTI_SCADENZE_Attiva

            ' Resets every input to defaults and focuses the barcode box, so the form opens ready
            ' for a scan.
            Clear(_txtCodiceABarre, True)

            _parCallania_RESET()
            _btnCALLANIA.Visible = Libreria_Impostazioni._VG_CALLANIA_State

            _bnAltro.Visible = Libreria_Impostazioni._VG_ARTICOLI_ALTRO_Attiva
        Catch ex As Exception
            ' Errors anywhere in construction are reported rather than thrown, so the form may
            ' still open partially initialized.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & Localizzazione._DG("00050001")
                ._chkGiacenzaImpostabileComposto.Text = Localizzazione._DG("00050002")
                ._gbBarcode.Text = Localizzazione._DG("00050003")
                ._chkArticoloComposto.Text = Localizzazione._DG("00050004")
                ._bnCopiaDa.Text = Localizzazione._DG("00050005")
                ._gbConfezioni.Text = Localizzazione._DG("00050006")
                ._gbUnita.Text = Localizzazione._DG("00050007")
                ._gbGestione.Text = Localizzazione._DG("00050008")
                ._bnAnnulla.Text = Localizzazione._DG("00050009")
                ._bnRicerca.Text = Localizzazione._DG("00050010")
                ._bnElimina.Text = Localizzazione._DG("00050011")
                ._bnInserisci.Text = Localizzazione._DG("00050012")
                ._gbDetails.Text = Localizzazione._DG("00050013")
                ._gbParametri.Text = Localizzazione._DG("00050014")
                ._gbGeneral.Text = Localizzazione._DG("00050015")
                ._bnMarca.Text = Localizzazione._DG("00050016")
                ._lblDescrTouch.Text = Localizzazione._DG("00050017")
                ._bnFornitore.Text = Localizzazione._DG("00050018")
                ._lblGruppo.Text = Localizzazione._DG("00050019")
                ._lblCategoria.Text = Localizzazione._DG("00050020")
                ._lblMarca.Text = Localizzazione._DG("00050021")
                ._lblDenominazione.Text = Localizzazione._DG("00050022")
                ._lblFornitore.Text = Localizzazione._DG("00050023")
                ._bnCategoria.Text = Localizzazione._DG("00050024")
                ._bnGruppo.Text = Localizzazione._DG("00050025")
                ._chkVenditaLibera.Text = Localizzazione._DG("00050026")
                ._lblPrzAcquisto.Text = Localizzazione._DG("00050028")
                ._lblAgio.Text = Localizzazione._DG("00050029")
                ._lblPrzVendita.Text = Localizzazione._DG("00050030")
                ._lblCodFornitore.Text = Localizzazione._DG("00050031")
                ._bnStampaBarcode.Text = Localizzazione._DG("00050032")
                ._lblUdmVendita.Text = Localizzazione._DG("00050033")
                ._lblUdmAcquisto.Text = Localizzazione._DG("00050034")
                ._lblUdmRiordino.Text = Localizzazione._DG("00050035")
                ._lblPeso.Text = Localizzazione._DG("00050036")
                ._lblNotes.Text = Localizzazione._DG("00050039")
                ._lblImmagine.Text = Localizzazione._DG("00050040")
                ._bnImmagine.Text = Localizzazione._DG("00050041")
                ._chkInPromozione.Text = Localizzazione._DG("00050042")
                ._bnScartaConfezioni.Text = Localizzazione._DG("00050043")
                ._bnQta.Text = Localizzazione._DG("00050044")
                ._bnParametriRiordino.Text = Localizzazione._DG("00050045")
                ._chkVisualizzazaSuStatistica.Text = Localizzazione._DG("00050046")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' With data entered, the user must confirm; "no" cancels the close, "yes" clears the inputs
    ''' and removes temporary packages. With nothing entered, temporary packages are deleted
    ''' silently.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Msg.Question(Localizzazione._DG("88880516") & vbCrLf & Localizzazione._DG("88880517"), True, 0) Then
                    Clear(_txtCodiceABarre, True)
                    DeleteConfezioniTemporanee()
                    _qtaArtSingolo = 0
                Else
                    e.Cancel = True
                End If
            Else
                DeleteConfezioniTemporanee()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the close is final; the rescaler is disposed and released first, then the GC
    ''' helper runs.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A false result is turned into an exception so it goes through the same error report
            ' as other failures.
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Has two roles: with data entered and confirmed, it resets the form to insert mode without
    ''' closing; with nothing entered, it closes the form. Declining the confirmation leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Msg.Question(Localizzazione._DG("88880514") & vbCrLf & Localizzazione._DG("88880515"), True, 0) Then
                    DeleteConfezioniTemporanee()
                    _lstConfezione.Items.Clear()
                    ' The temporary package table may not exist yet, so its presence is checked
                    ' before its rows are cleared.
                    If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                        _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
                    End If
                    Clear(_txtCodiceABarre, True)
                    If Not IsNothing(_entParRiordino) Then
                        _entParRiordino = Nothing
                    End If
                    _entParRiordino = New Entita_StrutturaRiordinoArticolo("", "", True)
                    ' Back to insert mode, which unlocks the composite checkbox and restores the
                    ' insert/cancel captions.
                    switchAggiornaInserisci(False)
                    _artArticolo.Codice = ""
                    _bnArtFornitore.Enabled = False
                    _codArticolo = ""
                    _codArticoloFornitore = ""
                    _qtaArtSingolo = 0
                    _codConfezione = String.Empty
                    If Libreria_Impostazioni._VG_ARTICOLI_ALTRO_Attiva Then
                        _mediaClass.AzzeraInfo()
                    End If
                End If
            Else
                ' Empty-form path: temporary data is discarded before Close so that Me_Closing
                ' finds nothing to confirm.
                DeleteConfezioniTemporanee()
                _codConfezione = String.Empty
                If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                    _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
                End If
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Runs on every path, including errors and a declined confirmation, so the package
            ' button is never left disabled.
            _bnConfezione.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' In update mode the composite checkbox is locked, so an existing article's composite flag
    ''' cannot be toggled. Insert mode unlocks it and restores CALLANIA visibility from the
    ''' settings.
    ''' </summary>
    Private Sub switchAggiornaInserisci(ByVal aggiorna As Boolean)
        If aggiorna Then
            _modalitaAggiornamento = True
            _bnInserisci.Text = Localizzazione._DG("00050501")
            _bnAnnulla.Text = Localizzazione._DG("00050502")
            _chkArticoloComposto.Enabled = False
        Else
            _btnCALLANIA.Visible = Libreria_Impostazioni._VG_CALLANIA_State
            _modalitaAggiornamento = False
            _bnInserisci.Text = Localizzazione._DG("00050503")
            _bnAnnulla.Text = Localizzazione._DG("00050504")
            _chkArticoloComposto.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' With clean True, every input goes back to defaults: units "pezzi", weight 1, statistics
    ''' visibility on, empty package list and lot/expiry, and discard settings from configuration.
    ''' With clean False it only moves focus. startObject must expose Focus, since it is called
    ''' late-bound.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            OLD_FUNCTION.ClearInput(Me)

            ' Each of the three unit combos gets "pezzi" added and selected on every clean call.
            With _cmbUdmAcquisto
                If Not IsNothing("pezzi") Then
                    .Items.Add("pezzi")
                    .SelectedItem = "pezzi"
                Else
                    .SelectedItem = ""
                End If
            End With

            With _cmbUdmVendita
                If Not IsNothing("pezzi") Then
                    .Items.Add("pezzi")
                    .SelectedItem = "pezzi"
                Else
                    .SelectedItem = ""
                End If
            End With

            With _cmbUdmRiordino
                If Not IsNothing("pezzi") Then
                    .Items.Add("pezzi")
                    .SelectedItem = "pezzi"
                Else
                    .SelectedItem = ""
                End If
            End With

            ' Weight defaults to 1, which matches the "pezzi" unit just selected.
            OLD_FUNCTION.WriteTextValue(_txtPeso, "1")
            _lblDataUltimoAggiornamento.Text = ""
            _bnCopiaDa.Enabled = True
            _lstConfezione.Items.Clear()
            _chkVisualizzazaSuStatistica.Checked = True
            setImpostazioniDefaultScartaConfezioni()
            _mTb_scadenza.Text = String.Empty
            _txt_lotto.Text = String.Empty
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Fills the combo from the first column of each row, after a leading empty entry so no value
    ''' can be chosen. Example: rows "A","B" give items "", "A", "B". A DBNull cell yields ""
    ''' through ToString.
    ''' </summary>
    Private Sub LoadCombo(ByVal combo As System.Windows.Forms.ComboBox, ByVal tabella As System.Data.DataTable)
        Dim row As System.Data.DataRow
        Try
            combo.Items.Clear()
            combo.Items.Add("")
            For Each row In tabella.Rows
                If Not IsNothing(row(0).ToString()) Then
                    combo.Items.Add(row(0).ToString())
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the stock threshold and the number of packages to discard from settings. A value that
    ''' fails CDbl is reported, and the control keeps its previous values.
    ''' </summary>
    Private Sub setImpostazioniDefaultScartaConfezioni()
        Try
            _scartaConfezioni.LivelloGiacenza = CDbl(Libreria_Impostazioni._VG_scartaConfezioni_livelloGiacenzaPerScarto)
            _scartaConfezioni.nConf = CDbl(Libreria_Impostazioni._VG_scartaConfezioni_confezioniDaScartare)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Splits the path on backslashes and sets the format from the first segment that exactly
    ''' matches a size folder (case-sensitive). Example: "C:\img\GRANDE\a.jpg" sets 4. If no segment
    ''' matches, the current format is left unchanged.
    ''' </summary>
    Private Sub SetFormatoImmagine(ByVal path As String)
        Dim parti() As String
        Dim i As Integer
        Try
            parti = path.Split("\"c)
            For i = 0 To parti.GetUpperBound(0)
                If parti(i).Equals("PICCOLA") Then
                    _iFormato = CInt("1")
                    Exit Sub
                End If
                If parti(i).Equals("MEDIAORIZZONTALE") Then
                    _iFormato = CInt("2")
                    Exit Sub
                End If
                If parti(i).Equals("MEDIAVERTICALE") Then
                    _iFormato = CInt("3")
                    Exit Sub
                End If
                If parti(i).Equals("GRANDE") Then
                    _iFormato = CInt("4")
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Lets another form mark the purchase price as being edited; the flag is only stored here.
    ''' </summary>
    Public WriteOnly Property PrezzoAcquistoIsInModifica() As Boolean
        Set(ByVal value As Boolean)
            Try
                _bPrezzoInModifica = value
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Empty until an article is loaded or inserted, and emptied again by a confirmed cancel.
    ''' </summary>
    Public ReadOnly Property CodiceArticolo() As String
        Get
            Return _codArticolo
        End Get
    End Property

    ''' <summary>
    ''' Lets the caller set the temporary package id; the constructor starts it at 0.
    ''' </summary>
    Public WriteOnly Property CodiceIdTemporaneoConfezioni() As Integer
        Set(ByVal value As Integer)
            Try
                _codeIdTemporaneoConfezioni = value
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            End Try
        End Set
    End Property

End Class
