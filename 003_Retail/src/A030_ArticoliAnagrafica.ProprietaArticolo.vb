' Loads an article into the form and keeps its packaging list, unit-of-measure combos and the
' related parameter objects in step with it. The Articolo setter runs only when the incoming code
' differs from _codArticolo. It then clears the old packagings, fills every field, rebuilds the
' reorder entity, reloads the CALLANIA and lots parameters, and optionally the media info.
' Packagings live in two parallel places, the CONFEZIONI_TEMPORANEE table of _ds and the items of
' _lstConfezione, and the add, update and delete methods rely on row N of the table matching item
' N of the list. Most write-only properties put one value into one control, and every method
' reports errors through Msg.Err without rethrowing them.
Imports Retail.DataJson

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region "Property"
    ''' <summary>
    ''' Rappresenta l'articolo selezionato oppure quello sul quale effettuare l'inserimento
    ''' </summary>
    ''' <value>_Strutture.Article</value>
    Public WriteOnly Property Articolo() As _Strutture.Article
        Set(ByVal value As _Strutture.Article)
            ' Any exception from here on is shown through Msg.Err and swallowed, so the caller is
            ' not told that the load stopped partway.
            Try
                ' A value with no Codice is ignored completely, and the form keeps whatever it was
                ' showing.
                If Not IsNothing(value.Codice) Then
                    ' Selecting again the article whose code is already in _codArticolo skips the
                    ' whole reload, so edits made in the controls are not overwritten.
                    If Not value.Codice.Equals(_codArticolo) Then 'Verifica se una ricerca si riferisce allo stesso articolo precedentemente modificato
                        _bnCopiaDa.Enabled = False
                        ' Starts at 0 and is tested after being handed to
                        ' GetParametriScartaConfezioni; only a nonzero value afterwards raises the
                        ' error message.
                        Dim throwOutOfBoundIndex As Int16 = 0
                        ' The temporary packagings and list items of the previous article are
                        ' discarded first, so they cannot remain next to the new article's
                        ' packagings.
                        DeleteConfezioniTemporanee()
                        _lstConfezione.Items.Clear()


                        ' The whole object is kept because later steps read _artArticolo.Codice
                        ' and Denominazione to build the reorder entity and to load the CALLANIA
                        ' and lots parameters.
                        _artArticolo = value
                        _codArticolo = value.Codice
                        _codArticoloFornitore = value.CodeArtFornitore


                        'Denominazione
                        OLD_FUNCTION.WriteTextValue(_txtDenominazione, value.Denominazione)

                        _chkInPromozione.Checked = value.InPromozione
                        'Marca
                        OLD_FUNCTION.WriteTextValue(_txtMarca, value.Marca)

                        'Gruppo
                        OLD_FUNCTION.WriteTextValue(_txtGruppo, value.Gruppo)

                        'Categoria
                        OLD_FUNCTION.WriteTextValue(_txtCategoria, value.Categoria)

                        'Fornitore
                        OLD_FUNCTION.WriteTextValue(_txtFornitore, value.Fornitore)

                        'Ceodici da barre
                        OLD_FUNCTION.WriteTextValue(_txtCodiceABarre, value.Barcode)

                        'Confezioni
                        If value.InConfezione Then
                            ' Packagings are reloaded only for articles flagged InConfezione; for
                            ' any other article the list stays empty after the Clear above.
                            FillConfezioniList(value.Codice)
                            _bInConf = True
                        End If

                        'Desrizione touch screen
                        OLD_FUNCTION.WriteTextValue(_txtDesTouchScreen, value.DescrizioneTouchScreen)

                        'Immagine
                        OLD_FUNCTION.WriteTextValue(_txtImmagine, value.Image)

                        'Note
                        OLD_FUNCTION.WriteTextValue(_txtNotes, value.Notes)

                        'Codice articoli fornitore
                        OLD_FUNCTION.WriteTextValue(_txtCodFornitore, Trim(value.CodeArtFornitore))

                        'Prezzo di vendita
                        OLD_FUNCTION.WriteTextValue(_txtPrezzoVendita, value.PrezzoVendita)

                        'Agio
                        OLD_FUNCTION.WriteTextValue(_txtAgio, value.Agio)
                        ' Same mapping as the TipoAgio setter: the value 1 labels the field in
                        ' euro, and any other value labels it as a percentage.
                        _tipoAgio = value.Tipoagio
                        If _tipoAgio = 1 Then
                            _lblAgio.Text = "AGIO €"
                        Else
                            _lblAgio.Text = "AGIO %"
                        End If

                        'Prezzo di acquisto
                        OLD_FUNCTION.WriteTextValue(_txtPrezzoAcquisto, value.PrezzoAcquisto)

                        'Unità di misura di acquisto
                        _cmbUdmAcquisto.Items.Clear()
                        ' Until the user opens it, the combo holds only the article's own unit;
                        ' the DropDown handler later replaces the items with the full list from
                        ' SP_SELECT_UNITA.
                        If Not IsNothing(value.UnitiesInAcquisto) Then
                            _cmbUdmAcquisto.Items.Add(value.UnitiesInAcquisto)
                            _cmbUdmAcquisto.SelectedItem = value.UnitiesInAcquisto
                        Else
                            _cmbUdmAcquisto.SelectedItem = ""
                        End If


                        'Unità di misura di vendita 
                        _cmbUdmVendita.Items.Clear()
                        If Not IsNothing(value.UnitiesInVendita) Then
                            _cmbUdmVendita.Items.Add(value.UnitiesInVendita)
                            _cmbUdmVendita.SelectedItem = value.UnitiesInVendita
                        Else
                            _cmbUdmVendita.SelectedItem = ""
                        End If

                        ' Reset marker for the reorder unit, which the riordino DropDown handler
                        ' overwrites with the combo text before it refills the items.
                        _udmAlDropDown = "---"
                        'Unità di misura riordino
                        _cmbUdmRiordino.Items.Clear()
                        If Not IsNothing(value.UnitiesInRiordino) Then
                            _cmbUdmRiordino.Items.Add(value.UnitiesInRiordino)
                            _cmbUdmRiordino.SelectedItem = value.UnitiesInRiordino
                        Else
                            _cmbUdmRiordino.SelectedItem = ""
                        End If

                        'Peso
                        OLD_FUNCTION.WriteTextValue(_txtPeso, value.Peso)

                        'Vendita libera
                        _chkVenditaLibera.Checked = value.VenditaLibera

                        'stessa confezione??
                        _scartaConfezioni = GetParametriScartaConfezioni(_codArticolo, throwOutOfBoundIndex)
                        ' Any nonzero value left in throwOutOfBoundIndex shows the localized
                        ' error, but loading continues with the following fields.
                        Select Case throwOutOfBoundIndex
                            Case Is <> 0
                                Msg.Err(Localizzazione._DG("88880505"), True, 0)

                        End Select

                        'Combo interna Articolo composto
                        _chkArticoloComposto.Checked = value.ArticoloComposto

                        'CheckBox giacenza impostabile da modalità composto su Carico
                        _chkGiacenzaImpostabileComposto.Checked = value.GiacenzaImpostabileComposto
                        _lblDataUltimoAggiornamento.Text = value.DataUltimoAggiornamento.ToString
                        'Combo Visualizza su statistica
                        _chkVisualizzazaSuStatistica.Checked = value.VisualizzazaSuStatistica

                        'variabili per riordino

                        If Not IsNothing(_entParRiordino) Then
                            ' The previous reorder entity is dropped, and a new one is built from
                            ' the code and name of the article just loaded.
                            _entParRiordino = Nothing
                        End If
                        _entParRiordino = New Entita_StrutturaRiordinoArticolo(_artArticolo.Codice, _artArticolo.Denominazione, True)

                        ' The reset runs before the select, so the select starts from cleared
                        ' parameters; the CALLANIA button is then visible only when the loaded
                        ' parameters set ISCALLANIA.
                        _parCallania_RESET()
                        _parCALLANIA_SELECT(_artArticolo.Codice)
                        _btnCALLANIA.Visible = _parCALLANIA.ISCALLANIA

                        ' Receives True on every reload of a different article, before the lots
                        ' and expiry parameters are read for the same code.
                        Me.switchAggiornaInserisci(True)
                        _parLOTTI_SCADENZE_SELECT(_artArticolo.Codice) 'RECUPERO I PARAMETRI PER LA GESTIONE DEI LOTTI E DELLE SCADENZE


                        'MEDIA
                        If Libreria_Impostazioni._VG_ARTICOLI_ALTRO_Attiva Then
                            With _mediaClass
                                .AzzeraInfo()
                                ._codProdotto_ = _codArticolo
                                .RecuperaInfodaDB()
                            End With

                        End If

                    End If
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the unit list every time the list opens, with an empty first entry so that no unit
    ''' can be chosen.
    ''' </summary>
    Private Sub _cmbUdmVendita_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUdmVendita.DropDown
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            ' _conn is a form field shared by the three unit handlers; it is created once,
            ' reopened on every drop-down, and handed to GestioneDB.KillConn in Finally whether or
            ' not the query succeeds.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_UNITA"
                .CommandType = CommandType.StoredProcedure
                dr = .ExecuteReader
                ' The items are cleared only after ExecuteReader succeeds, so if opening the
                ' connection or running the procedure fails, the combo keeps its previous items.
                _cmbUdmVendita.Items.Clear()
                _cmbUdmVendita.Items.Add("")
                With dr
                    Do While .Read()
                        If Not IsNothing(dr.Item(0)) Then _cmbUdmVendita.Items.Add(dr.Item(0))
                    Loop
                    .Close()
                End With
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Same refill as the sale-unit handler, but it first records the text shown before the refill.
    ''' </summary>
    Private Sub _cmbUdmRiordino_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUdmRiordino.DropDown
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader

        Try
            ' Captured before Items.Clear, which removes the current selection.
            _udmAlDropDown = _cmbUdmRiordino.Text
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_UNITA"
                .CommandType = CommandType.StoredProcedure
                dr = .ExecuteReader
                _cmbUdmRiordino.Items.Clear()
                _cmbUdmRiordino.Items.Add("")
                With dr
                    Do While .Read()
                        If Not IsNothing(dr.Item(0)) Then _cmbUdmRiordino.Items.Add(dr.Item(0))
                    Loop
                    .Close()
                End With
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Same refill as the sale-unit handler, applied to the purchase-unit combo.
    ''' </summary>
    Private Sub _cmbUdmAcquisto_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUdmAcquisto.DropDown
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_UNITA"
                .CommandType = CommandType.StoredProcedure
                dr = .ExecuteReader
                _cmbUdmAcquisto.Items.Clear()
                _cmbUdmAcquisto.Items.Add("")
                With dr
                    Do While .Read()
                        If Not IsNothing(dr.Item(0)) Then _cmbUdmAcquisto.Items.Add(dr.Item(0))
                    Loop
                    .Close()
                End With
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

#Region "FrmRicerca"
    ''' <summary>
    ''' Opens the generalized search on ARTICOLI as a modal dialog owned by this form.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Dim frmRicerca As Z010_RicercaGeneralizzata = Nothing
        Try
            ' Only the table name and the ValueCallerToReturned member differ from the Categoria,
            ' Gruppo and Fornitore buttons; the other arguments are the same.
            frmRicerca = New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "ARTICOLI", _Enumerazioni.ValueCallerToReturned.Articolo, _Enumerazioni.ModalityQuery.ArticoloForm, "")
            frmRicerca.ShowDialog(Me)
            ' Runs after the dialog closes, whatever the user did in it: the barcode box is
            ' cleared and the packaging button enabled.
            Clear(_txtCodiceABarre, False)
            _bnConfezione.Enabled = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Guarded because the constructor may have thrown before frmRicerca was assigned.
            If Not IsNothing(frmRicerca) Then frmRicerca.Dispose()
        End Try
    End Sub

    Private Sub _bnCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnCategoria.Click
        Dim frmRicerca As Z010_RicercaGeneralizzata = Nothing
        Try
            ' Same dialog, opened on CATEGORIE with the Categoria return kind.
            frmRicerca = New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "CATEGORIE", _Enumerazioni.ValueCallerToReturned.Categoria, _Enumerazioni.ModalityQuery.ArticoloForm, "")
            frmRicerca.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnGruppo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnGruppo.Click
        Dim frmRicerca As Z010_RicercaGeneralizzata = Nothing
        Try
            ' Same dialog, opened on GRUPPI with the GruppoMerceologico return kind.
            frmRicerca = New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "GRUPPI", _Enumerazioni.ValueCallerToReturned.GruppoMerceologico, _Enumerazioni.ModalityQuery.ArticoloForm, "")
            frmRicerca.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnFornitore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnFornitore.Click
        Dim frmRicerca As Z010_RicercaGeneralizzata = Nothing
        Try
            ' Same dialog, opened on FORNITORI with the Fornitore return kind.
            frmRicerca = New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "FORNITORI", _Enumerazioni.ValueCallerToReturned.Fornitore, _Enumerazioni.ModalityQuery.ArticoloForm, "")
            frmRicerca.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Attraverso il Form di Ricerca si ottiene il codice articolo del Fornitore
    ''' </summary>
    Public ReadOnly Property CodiceArticoloFornitore() As String
        Get
            ' Holds the value set by the Articolo setter from CodeArtFornitore, untrimmed, while
            ' the text box shows the trimmed value.
            Return _codArticoloFornitore
        End Get
    End Property
    ''' <summary>
    ''' Codice della Categoria
    ''' </summary>
    Public WriteOnly Property Categoria() As String
        Set(ByVal value As String)
            Try
                OLD_FUNCTION.WriteTextValue(_txtCategoria, value)
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Codice del Gruppo Merceologico
    ''' </summary>
    Public WriteOnly Property GruppoMerceologico() As String
        Set(ByVal value As String)
            Try
                OLD_FUNCTION.WriteTextValue(_txtGruppo, value)
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Codice del Fornitore
    ''' </summary>
    Public WriteOnly Property Fornitore() As String
        Set(ByVal value As String)
            Try
                OLD_FUNCTION.WriteTextValue(_txtFornitore, value)
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Codice a Barre
    ''' </summary>
    Public WriteOnly Property Barre() As String
        Set(ByVal value As String)
            Try
                ' Only the barcode is trimmed of leading and trailing spaces before being written.
                OLD_FUNCTION.WriteTextValue(_txtCodiceABarre, Trim(value))
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Marca
    ''' </summary>
    Public WriteOnly Property Marca() As String
        Set(ByVal value As String)
            Try
                OLD_FUNCTION.WriteTextValue(_txtMarca, value)
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Confezione
    ''' </summary>
    Public WriteOnly Property Confezione() As _Strutture.ConfezioneQuantita
        Set(ByVal value As Retail._Strutture.ConfezioneQuantita)
            Try
                'Denominazione Confezione
                If Not _lstConfezione.Items.Contains(value.Denominazione) Then
                    _lstConfezione.BeginUpdate()
                    _lstConfezione.Items.Add(value.Denominazione)
                    _lstConfezione.EndUpdate()
                    OLD_FUNCTION.WriteTextValue(_txtQta, value.Quantita)
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Imposta il valore dell'agio
    ''' </summary>
    Public WriteOnly Property Agio() As String
        Set(ByVal value As String)
            Try
                OLD_FUNCTION.WriteTextValue(_txtAgio, value)
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Imposta il tipo di agio
    ''' </summary>
    Public WriteOnly Property TipoAgio() As Byte
        Set(ByVal value As Byte)
            Try
                ' The field is stored before the label is chosen, so _tipoAgio and the label stay
                ' consistent for 1 and for any other value.
                _tipoAgio = value

                If value = 1 Then
                    _lblAgio.Text = "AGIO €"
                Else
                    _lblAgio.Text = "AGIO %"
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    Public WriteOnly Property QuantitaSingoli() As Double
        Set(ByVal value As Double)
            Try
                ' Only stored in the field; nothing on the form is updated here.
                _qtaArtSingolo = value 'copia la quantita della singola quando si tratta di un articolo in confezione
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

#End Region

#End Region

    ''' <summary>
    ''' Aggiorna la visualizzazione delle confezioni
    ''' </summary>
    Public Sub AddNewRowOnListConfezioni(ByVal code As String, ByVal descrizione As String, ByVal quantita As Integer, ByVal isTempConf As Boolean)
        ' Appends the row to the table and the item to the list in the same step, so both get the
        ' same index. For example, adding C1 and then C2 gives row 0 and item 0 for C1, and row 1
        ' and item 1 for C2.
        Dim dtRow As DataRow
        Try
            'nella ricerca articolo 
            If Not _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then MakeTableConfezioni()

            ' The table is created by MakeTableConfezioni on first use, so a call made before any
            ' article load still has a table to write into.
            dtRow = _ds.Tables("CONFEZIONI_TEMPORANEE").NewRow
            dtRow.Item("CODICE") = code
            dtRow.Item("DESCRIZIONE") = descrizione
            dtRow.Item("QUANTITA") = quantita
            dtRow.Item("ISCONFEZIONETEMPORANEA") = isTempConf
            _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Add(dtRow)

            _lstConfezione.BeginUpdate()
            _lstConfezione.Items.Add(descrizione)
            _lstConfezione.EndUpdate()

            ' The quantity box shows the quantity of the packaging added last.
            OLD_FUNCTION.WriteTextValue(_txtQta, quantita)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the row by CODICE with a linear scan. Every matching row is rewritten, but the index
    ''' of the last match picks which list item is replaced and selected. For example, C2 at row 1
    ''' replaces and selects item 1.
    ''' </summary>
    Public Sub UpdateRowOnListConfezioni(ByVal code As String, ByVal descrizione As String, ByVal quantita As Integer)
        Try
            Dim ctr As Int32 = 0
            Dim idxToBeupdated As Integer = -1
            For Each dtRow As DataRow In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                If dtRow.Item("CODICE").ToString.Equals(code) Then
                    dtRow.Item("DESCRIZIONE") = descrizione
                    dtRow.Item("QUANTITA") = quantita
                    idxToBeupdated = ctr
                End If
                ctr += 1
            Next

            _lstConfezione.BeginUpdate()
            ' Relies on item N of _lstConfezione matching row N of the table.
            _lstConfezione.Items(idxToBeupdated) = descrizione
            _lstConfezione.SelectedIndex = idxToBeupdated
            _lstConfezione.EndUpdate()
            OLD_FUNCTION.WriteTextValue(_txtQta, quantita)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Public Sub DeleteRowOnListConfezioni(ByVal code As String)
        Try
            Dim ctr As Int32 = 0
            Dim idxToBeUpdate As Integer = -1
            ' Set to True at the start and left True by this method.
            _isDeleteModeConfezione = True
            For Each dtRow As DataRow In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                If dtRow.Item("CODICE").ToString.Equals(code) Then
                    idxToBeUpdate = ctr
                End If
                ctr += 1
            Next
            ' With only one row, the whole table is cleared whatever the code. Otherwise the row
            ' at the found index is removed: deleting C2 from C1, C2, C3 removes index 1.
            If _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Count = 1 Then
                _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
            Else
                _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.RemoveAt(idxToBeUpdate)
            End If
            _lstConfezione.BeginUpdate()
            ' The list item is removed at the same index as the table row, which keeps the two
            ' positions aligned.
            If _lstConfezione.Items.Count = 1 Then
                _lstConfezione.Items.Clear()
            Else
                _lstConfezione.Items.RemoveAt(idxToBeUpdate)
            End If
            _lstConfezione.EndUpdate()
            ' Emptied because the quantity shown may belong to the packaging just removed.
            _txtQta.Text = ""
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Inserisce le Confezioni allegate all'articolo corrente nella lista delle Confezione
    ''' </summary>
    ''' <param name="code">Codice dell'articolo</param>
    Private Sub FillConfezioniList(ByVal code As String)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            ' conn is local and starts as Nothing, so every call opens a new connection and
            ' releases it through KillConn in Finally.
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            cmd = conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_CONFEZIONI_BYCODEARTICOLO"
                .CommandType = CommandType.StoredProcedure
                ' The article code is sent as NChar of length 16.
                OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)
            End With

            ' The adapter is kept in the form field _da instead of a local variable.
            _da = New SqlClient.SqlDataAdapter(cmd)
            ' Only the rows are cleared, not the table, so its columns stay in place and Fill adds
            ' just this article's rows, without duplicates from an earlier call.
            If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                _ds.Tables("CONFEZIONI_TEMPORANEE").Rows.Clear()
            End If
            _da.Fill(_ds, "CONFEZIONI_TEMPORANEE")
            _lstConfezione.Items.Clear()
            For Each dtRow As DataRow In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                _lstConfezione.BeginUpdate()
                _lstConfezione.Items.Add(dtRow.Item("DESCRIZIONE"))
                _lstConfezione.EndUpdate()

                ' Rewritten on every row, so the box ends up showing the quantity of the last
                ' packaging; an empty result leaves it unchanged.
                OLD_FUNCTION.WriteTextValue(_txtQta, dtRow.Item("QUANTITA"))
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub


    ''' <summary>
    ''' Restituisce il codice del fornitore relativo
    ''' </summary>
    ''' <param name="denominazione">Denominazione del fornitore</param>
    Private Function GetCodiceFornitore(ByVal denominazione As String) As String
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        ' Created up front so that the Return after Try still has a parameter object even when the
        ' query fails before the output parameter is added.
        Dim param As New SqlClient.SqlParameter

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            cmd = conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_CODEFORNITORE_FROM_DESCRIZIONE"
                .CommandType = CommandType.StoredProcedure
                ' The name is passed as NVarChar with size 0.
                OLD_FUNCTION.AddParameter(cmd, "@denominazione", ParameterDirection.Input, denominazione, SqlDbType.NVarChar, 0)
                ' The output code is declared NChar of length 16, and the database returns such
                ' values padded with spaces to that length.
                param = OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                cmd.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        ' Read after Finally; the output value is already in the parameter once ExecuteNonQuery
        ' has returned.
        Return CStr(param.Value)
    End Function

End Class
