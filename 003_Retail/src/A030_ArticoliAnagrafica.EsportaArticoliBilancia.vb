' Implements the item form's actions for label printing, copying another item into the form,
' composite-item switching, keypad price entry and exporting weighed items to a scale file.
' Copying works through a shared flag: the copy button clears _copiaArticoloEseguita, opens the
' search dialog in copy mode, and acts only if the CopiaArticolo setter has set the flag by the
' time the dialog closes. Keypad entry also runs through shared state: a price click resets
' _bufferTastierino and _bufferAnnulloTastierino, shows the keypad modally, the keypad events fill
' them, and the click then reads them. The scale export reads rows from a stored procedure, builds
' two fixed-layout text lines per row, rewrites the export file and may start a configured batch
' file. Most methods catch their own exceptions and report them through Msg.Err instead of
' rethrowing.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region " Controlli form "

#End Region

#Region " Dichiarazioni "

    ''' <summary>
    ''' Set to True only by the CopiaArticolo setter, and cleared by _bnCopiaDa_Click just before
    ''' the search dialog opens, so after the dialog it reflects only that one search.
    ''' </summary>
    Private _copiaArticoloEseguita As Boolean = False

#End Region

#Region " Objects "

#End Region

#Region " Buttons "

    ''' <summary>
    ''' Stampa barcode
    ''' </summary>
    Private Sub _bnStampaBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaBarcode.Click

        Try

            ' The label dialog is built for the current item code; the two settings below can each
            ' change its DESCRIZIONE, supplier code first and price second, so the price always
            ' ends up last.
            Dim stamp As New A035_StampaEtichette(Me, Nothing, Nothing, Nothing, CodiceArticolo)

            If Libreria_Impostazioni._VG_STAMPAETICHETTE_CodFornitore = True Then
                stamp.DESCRIZIONE = _txtCodFornitore.Text & " " & _txtDenominazione.Text.Trim
            End If

            If Libreria_Impostazioni._VG_STAMPAETICHETTE_Prezzo = True Then
                ' Fallback price: if the price box does not parse as a decimal, CDec throws, the
                ' empty Catch keeps "0,00", and the label ends with " 0,00 €".
                Dim prezzoVendita As String = "0,00"
                Try
                    prezzoVendita = GestioneMatematica.stdFRM(CDec(_txtPrezzoVendita.Text.Trim))
                Catch ex As Exception
                End Try
                stamp.DESCRIZIONE = stamp.DESCRIZIONE & " " & prezzoVendita & " €"
            End If

            ' Errors from the label dialog are shown to the user.
            Try
                stamp.ShowDialog(Me)
            Catch ex As Exception
                Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
            Finally
                ' Disposing in Finally releases the modal label form whether ShowDialog returns
                ' normally or throws.
                stamp.Dispose()
            End Try

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Copia da altra anagrafica
    ''' </summary>
    Private Sub _bnCopiaDa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCopiaDa.Click

        Try

            ' Opens the generalized search over ARTICOLI in copy mode, owned by this form.
            Dim copyArticolo As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "ARTICOLI", _Enumerazioni.ValueCallerToReturned.Articolo, _Enumerazioni.ModalityQuery.CopiaArticolo, "")
            ' Cleared before the dialog so a copy from an earlier search cannot trigger the steps
            ' below.
            _copiaArticoloEseguita = False
            copyArticolo.ShowDialog(Me)
            ' Runs only when an item was copied from the search dialog, and leaves
            ' packaging disabled.
            If _copiaArticoloEseguita Then
                Me.Clear(_txtCodiceABarre, False)
                _bnConfezione.Enabled = False
            End If

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

#End Region

#Region " Property "

    ''' <summary>
    ''' Write-only entry point for copying: when value.Codice is Nothing the setter changes nothing
    ''' and leaves _copiaArticoloEseguita False. Otherwise it empties the temporary packaging,
    ''' copies prices, classification, units and flags, then loads discard-packaging and CALLANIA
    ''' parameters for the source code.
    ''' </summary>
    Public WriteOnly Property CopiaArticolo() As _Strutture.Article
        Set(ByVal value As _Strutture.Article)

            Dim scartaConf As Short

            Try

                If Not IsNothing(value.Codice) Then

                    ' scartaConf starts at 0 and goes to GetParametriScartaConfezioni; the Select
                    ' below shows an error for any non-zero value it holds after that call.
                    scartaConf = 0
                    ' The flag is set before any copying, so if a later step throws and is caught
                    ' here, _bnCopiaDa_Click still treats the copy as done.
                    _copiaArticoloEseguita = True

                    'Cancella la tabella delle confezioni temporanee
                    DeleteConfezioniTemporanee()

                    'Svuoto la lista delle confezioni
                    _lstConfezione.Items.Clear()

                    _chkInPromozione.Checked = value.InPromozione
                    OLD_FUNCTION.WriteTextValue(_txtMarca, value.Marca)
                    OLD_FUNCTION.WriteTextValue(_txtGruppo, value.Gruppo)
                    OLD_FUNCTION.WriteTextValue(_txtCategoria, value.Categoria)
                    OLD_FUNCTION.WriteTextValue(_txtFornitore, value.Fornitore)
                    OLD_FUNCTION.WriteTextValue(_txtImmagine, value.Image)
                    OLD_FUNCTION.WriteTextValue(_txtNotes, value.Notes)
                    OLD_FUNCTION.WriteTextValue(_txtPrezzoVendita, value.PrezzoVendita)
                    OLD_FUNCTION.WriteTextValue(_txtAgio, value.Agio)


                    _tipoAgio = value.Tipoagio
                    ' Only a _tipoAgio of 1 means a fixed amount: 1 gives "AGIO €", while 0, 2 or
                    ' any other value gives "AGIO %".
                    If _tipoAgio <> 1 Then
                        _lblAgio.Text = "AGIO %"
                    Else
                        _lblAgio.Text = "AGIO €"
                    End If


                    OLD_FUNCTION.WriteTextValue(_txtPrezzoAcquisto, value.PrezzoAcquisto)

                    ' For each unit combo a unit missing from the list is added first so the
                    ' selection can find it; a unit of Nothing sets SelectedItem to "" instead.
                    With _cmbUdmAcquisto
                        If Not IsNothing(value.UnitiesInAcquisto) Then
                            If Not .Items.Contains(value.UnitiesInAcquisto) Then .Items.Add(value.UnitiesInAcquisto)
                            .SelectedItem = value.UnitiesInAcquisto
                        Else
                            .SelectedItem = ""
                        End If
                    End With

                    With _cmbUdmVendita
                        If Not IsNothing(value.UnitiesInVendita) Then
                            If Not .Items.Contains(value.UnitiesInVendita) Then .Items.Add(value.UnitiesInVendita)
                            .SelectedItem = value.UnitiesInVendita
                        Else
                            .SelectedItem = ""
                        End If
                    End With

                    With _cmbUdmRiordino
                        If Not IsNothing(value.UnitiesInRiordino) Then
                            If Not .Items.Contains(value.UnitiesInRiordino) Then .Items.Add(value.UnitiesInRiordino)
                            .SelectedItem = value.UnitiesInRiordino
                        Else
                            .SelectedItem = ""
                        End If
                    End With

                    OLD_FUNCTION.WriteTextValue(_txtPeso, value.Peso)
                    _chkVenditaLibera.Checked = value.VenditaLibera

                    ' Discard-packaging settings are taken from the source item's code, not from
                    ' the item being edited.
                    _scartaConfezioni = Me.GetParametriScartaConfezioni(value.Codice, scartaConf)

                    Select Case scartaConf
                        Case 0
                            'Nessun messaggio
                        Case Else
                            Msg.Err((Localizzazione._DG("88880505")))
                    End Select

                    ' Reset first so parameters of a previously loaded item do not carry over. The
                    ' button shows only when the loaded parameters mark the item as CALLANIA.
                    _parCallania_RESET()
                    _parCALLANIA_SELECT(value.Codice)
                    _btnCALLANIA.Visible = _parCALLANIA.ISCALLANIA

                End If

            Catch ex As Exception
                Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
            End Try

        End Set
    End Property

#End Region

#Region " Controlli "

    ''' <summary>
    ''' _chkArticoloComposto_CheckedChanged
    ''' </summary>
    ''' <remarks>
    ''' Se l'articolo composto non ha confezioni che lo compongono
    ''' </remarks>
    Private Sub _chkArticoloComposto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkArticoloComposto.CheckedChanged

        ' A composite item is only allowed while the packaging list is empty. With entries
        ' present, unchecking the box inside this handler raises CheckedChanged again with Checked
        ' False, and that nested call re-enables the groups before the message is shown.
        With Me

            If _chkArticoloComposto.Checked Then

                If _lstConfezione.Items.Count > 0 Then
                    Me._chkArticoloComposto.Checked = False
                    Msg.Info(Localizzazione._DG("00050554"))
                    Exit Sub
                Else
                    ' While composite, unit, packaging and management groups and the packaging
                    ' button are locked and only the settable-stock option is enabled; unchecking
                    ' reverses every one of these.
                    ._gbUnita.Enabled = False
                    ._gbConfezioni.Enabled = False
                    ._gbGestione.Enabled = False
                    ._chkGiacenzaImpostabileComposto.Enabled = True
                    _bnConfezione.Enabled = False
                End If

            Else

                ._gbUnita.Enabled = True
                ._gbConfezioni.Enabled = True
                ._gbGestione.Enabled = True
                ._chkGiacenzaImpostabileComposto.Enabled = False
                _bnConfezione.Enabled = True

            End If

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Runs the stored procedure on the form's _conn inside the caller's transaction trans. An
    ''' exception is reported here and not rethrown, so the caller goes on with its transaction.
    ''' </summary>
    Private Sub AggiornaPrezziConfezioniCollegate(ByVal codeArticle As String, ByVal trans As SqlClient.SqlTransaction)

        Dim sqlCom As SqlCommand = Nothing

        Try

            sqlCom = _conn.CreateCommand
            sqlCom.Transaction = trans
            sqlCom.CommandText = "SP_AGGIORNA_PREZZI_CONFEZIONI_COLLEGATE"
            sqlCom.CommandType = CommandType.StoredProcedure
            sqlCom.Parameters.Clear()

            OLD_FUNCTION.AddParameter(sqlCom, "@codarticolo", ParameterDirection.Input, codeArticle, SqlDbType.NChar, 16)
            ' The operation date is the current local time; SmallDateTime keeps it to the minute.
            OLD_FUNCTION.AddParameter(sqlCom, "@dataoperazione", ParameterDirection.Input, Date.Now, SqlDbType.SmallDateTime, 0)

            sqlCom.ExecuteNonQuery()

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Reacts to a change of reorder unit by comparing the new text with _udmAlDropDown. "---" or
    ''' an unchanged value does nothing, and leaving "CONF" resets the discard-packaging defaults.
    ''' Example: going from "PZ" to "CONF" on the Standard version does nothing.
    ''' </summary>
    Private Sub _cmbUdmRiordino_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbUdmRiordino.SelectedValueChanged

        Try

            If _udmAlDropDown = "---" Then Exit Sub

            'Se non è cambiato nulla esco
            If _udmAlDropDown = _cmbUdmRiordino.Text Then Exit Sub

            If _udmAlDropDown = "CONF" Then
                Me.setImpostazioniDefaultScartaConfezioni()
                Exit Sub
            End If

            ' Switching to "CONF" resets the defaults and opens the discard-packaging handler
            ' directly, but only on a non-Standard version with at least one of the six listed
            ' modules active.
            If _cmbUdmRiordino.Text = "CONF" Then

                If Guardian._Versione = Guardian.Versioni.Standard Then Exit Sub

                If Not Guardian._Mod_TABACCHI And _
                    Not Guardian._Mod_BAR And _
                    Not Guardian._Mod_RISTORANTE And _
                    Not Guardian._Mod_BEAUTY And _
                    Not Guardian._Mod_PLAYA And _
                    Not Guardian._Mod_MULTIAZIENDA Then Exit Sub

                Me.setImpostazioniDefaultScartaConfezioni()
                _bnScartaConfezioni_Click(Nothing, Nothing)

            End If

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

#Region " Gestione Tastierino Numerico "

    ''' <summary>
    ''' Keypad confirmation only stores the value; the price-field click reads it after the keypad
    ''' closes.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling only raises the flag; the click handler then leaves the price box unchanged.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub _txtPrezzoVendita_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtPrezzoVendita.Click

        Try

            ' Both buffers are reset before each keypad session so a value or cancel from an
            ' earlier session cannot be applied here.
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            Dim valoreIniziale As Decimal = 0

            Try

                ' Text that is not a valid decimal leaves the keypad starting at 0.
                valoreIniziale = CDec(_txtPrezzoVendita.Text)

            Catch ex As Exception
            End Try

            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Prezzo vendita...", valoreIniziale, True, True, False, 4, True)
            _tastNum.ShowDialog()
            ' The keypad field is dropped once the modal dialog returns; its events only reach
            ' this form while it is shown.
            _tastNum = Nothing

            ' The price box is overwritten only when no cancel arrived during the session.
            If _bufferAnnulloTastierino = False Then
                _txtPrezzoVendita.Text = _bufferTastierino.ToString()
            End If

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    Private Sub _txtPrezzoAcquisto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtPrezzoAcquisto.Click

        Try

            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            Dim valoreIniziale As Decimal = 0

            Try

                valoreIniziale = CDec(_txtPrezzoAcquisto.Text)

            Catch ex As Exception
            End Try

            ' Same flow as the sale price; the keypad call differs only in its fourth argument,
            ' False here and True there.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Prezzo acquisto...", valoreIniziale, False, True, False, 4, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                _txtPrezzoAcquisto.Text = _bufferTastierino.ToString()
            End If

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

#End Region

#Region " Esportazione Articoli verso bilance "

    Private Sub _btnEsportaArticoliBilancia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEsportaArticoliBilancia.Click

        Try
            ' AndAlso keeps the question from appearing when the export is disabled. An empty item
            ' code and elimina False are passed, so every line ends with "M".
            If Libreria_Impostazioni._VG_EXPORT_ARTICOLI_BILANCIA_State AndAlso Msg.Question("Esportare tutti gli articoli a peso?") Then
                EXPORT_ARTICOLI_BILANCIA("", False)
            End If

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Builds the scale export text. Each row becomes two CRLF-terminated lines that share the
    ''' first ten characters ("00", department, six-digit article number) and differ in the
    ''' following literal, "01" or "02". Each line ends with "A" when elimina is True and "M"
    ''' otherwise.
    ''' </summary>
    Private Sub EXPORT_ARTICOLI_BILANCIA(ByVal soloArticolo As String, ByVal elimina As Boolean)

        Try

            '---------------------------------------------------------------------------------------------------------------------
            'Lettura Articoli
            '---------------------------------------------------------------------------------------------------------------------
            Dim tabellaArticoli As DataTable = Nothing
            Dim _returnCodeArticle As String = ""
            If Not IsNothing(tabellaArticoli) Then
                tabellaArticoli.Dispose()
                tabellaArticoli = Nothing
            End If
            tabellaArticoli = EXPORT_ARTICOLI_BILANCIA_SELECT(soloArticolo)
            '---------------------------------------------------------------------------------------------------------------------
            If Not IsNothing(tabellaArticoli) Then

                For Each r As DataRow In tabellaArticoli.Rows

                    'CREA RIGA EAN ARTICOLO
                    '---------------------------------
                    Dim strExportArticoloEAN As String = "00"

                    ' Department code from the first two characters of DENCAT: "07..." gives "07",
                    ' " 5..." gives "05", "12..." gives "12", while "00" or a non-numeric start
                    ' such as "AB" keeps "90".
                    Dim codRep As String = "90"
                    If IsNumeric(Mid(r.Item("DENCAT"), 1, 2)) Then
                        Select Case CInt(Mid(r.Item("DENCAT"), 1, 2))
                            Case 1 To 9
                                codRep = "0" & CInt(Mid(r.Item("DENCAT"), 1, 2)).ToString
                            Case 10 To 99
                                codRep = CInt(Mid(r.Item("DENCAT"), 1, 2)).ToString
                        End Select
                    End If

                    strExportArticoloEAN += codRep
                    ' The article number is forced to six characters, and any spaces left by that
                    ' fixed-width formatting are replaced with zeros.
                    strExportArticoloEAN += Replace(GestioneStringhe.UniformaStringa(r.Item("CODARTNUM").ToString.Trim, 6), " ", "0")
                    strExportArticoloEAN += "01"
                    strExportArticoloEAN += GestioneStringhe.UniformaStringa(r.Item("DENOMINAZIONE"), 100, True) 'a questa mettere DENOMINAZIONE
                    ' After the 100-character name, CODIVA goes in unpadded between fixed
                    ' literals, followed by seven spaces and the A/M flag.
                    strExportArticoloEAN &= "00010" & r.Item("CODIVA") & "0" & "F"
                    strExportArticoloEAN += (New String(" "c, 7))
                    strExportArticoloEAN &= IIf(elimina, "A", "M")
                    strExportArticoloEAN += vbCrLf
                    '-----------------------------------------------------------------------------------------------------------
                    'CREA RIGA  ARTICOLO PLU
                    '---------------------------------
                    Dim strExportArticolo As String = "00"
                    ' Same department rule as codRep, recomputed for the second line.
                    Dim codRep2 As String = "90"
                    If IsNumeric(Mid(r.Item("DENCAT"), 1, 2)) Then
                        Select Case CInt(Mid(r.Item("DENCAT"), 1, 2))
                            Case 1 To 9
                                codRep2 = "0" & CInt(Mid(r.Item("DENCAT"), 1, 2)).ToString
                            Case 10 To 99
                                codRep2 = CInt(Mid(r.Item("DENCAT"), 1, 2)).ToString
                        End Select
                    End If

                    strExportArticolo += codRep2
                    strExportArticolo += Replace(GestioneStringhe.UniformaStringa(r.Item("CODARTNUM").ToString.Trim, 6), " ", "0")
                    strExportArticolo += "02"
                    ' BRC is forced to seven characters with spaces turned into zeros, after six
                    ' literal zeros.
                    strExportArticolo += "000000" & Replace(GestioneStringhe.UniformaStringa(r.Item("BRC"), 7), " ", "0")
                    ' PRZ is written as "00+" followed by seven characters, with spaces turned
                    ' into zeros; its digits are used exactly as the stored procedure returns
                    ' them.
                    strExportArticolo += "00" & "+" & Replace(GestioneStringhe.UniformaStringa(r.Item("PRZ"), 7), " ", "0")
                    strExportArticolo += "+0000000" & "+0000000" & "+0000000" & (New String("0"c, 27))
                    strExportArticolo += "+0000000" + (New String(" "c, 33))


                    strExportArticolo &= IIf(elimina, "A", "M")
                    strExportArticolo += vbCrLf
                    '-----------------------------------------------------------------------------------------------------------

                    _returnCodeArticle += strExportArticoloEAN & strExportArticolo

                Next
                _returnCodeArticle += ""
            End If

            'Export su file
            If File.Exists(Libreria_Impostazioni._VG_EXPORT_ARTICOLI_BILANCIA_ExportPath) Then
                File.Delete(Libreria_Impostazioni._VG_EXPORT_ARTICOLI_BILANCIA_ExportPath)
            End If
            File.WriteAllText(Libreria_Impostazioni._VG_EXPORT_ARTICOLI_BILANCIA_ExportPath, _returnCodeArticle)

            ' The batch file is started only after the export file is written and only when a path
            ' is set; the method does not wait for it to finish.
            If Libreria_Impostazioni._VG_EXPORT_ARTICOLI_BILANCIA_BatPath <> "" Then
                System.Diagnostics.Process.Start(Libreria_Impostazioni._VG_EXPORT_ARTICOLI_BILANCIA_BatPath)
            End If

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Opens its own connection, closed in Finally by KillConn, and fills a table named RESULT. On
    ''' failure it reports the error and returns the table as filled so far, possibly empty, never
    ''' Nothing.
    ''' </summary>
    Private Function EXPORT_ARTICOLI_BILANCIA_SELECT(ByVal codiceArticolo As String) As DataTable

        Dim dt As New DataTable("RESULT")
        Dim connFTD As New SqlConnection()

        Try

            Dim COMPAR(0) As SqlClient.SqlParameter

            connFTD.ConnectionString = GestioneDB.CNS
            connFTD.Open()

            ' The item code goes to @CODARTICOLO as NChar(16); the export button passes "".
            COMPAR(0) = GestioneDB.GetPar__IN("@CODARTICOLO", codiceArticolo, SqlDbType.NChar, 16)

            Call GestioneDB.FillDataTableBySPInTransazione(connFTD, Nothing, "SP_EXPORT_ARTICOLI_BILANCIA_SELECT", COMPAR, dt)


        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            Call GestioneDB.KillConn(connFTD)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Fills the barcode box with the next barcode generated for the category typed in
    ''' _txtCategoria; after a failure the box is set to "".
    ''' </summary>
    Private Sub _btnCreaBarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnCreaBarcode.Click

        Try
            _txtCodiceABarre.Text = EXPORT_ARTICOLI_BILANCIA_GET_NEXT_BARCODE(_txtCategoria.Text)
        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    Private Function EXPORT_ARTICOLI_BILANCIA_GET_NEXT_BARCODE(ByVal denominazioneCategoria As String) As String

        Dim strBarcode As String = ""

        Dim connFTD As New SqlConnection()

        Try

            Dim COMPAR(1) As SqlClient.SqlParameter

            connFTD.ConnectionString = GestioneDB.CNS
            connFTD.Open()

            COMPAR(0) = GestioneDB.GetPar__IN("@denominazioneCategoria", denominazioneCategoria, SqlDbType.NVarChar, 200)
            COMPAR(1) = GestioneDB.GetPar_OUT("@nextBarcode", "", SqlDbType.NVarChar, 20)

            Call GestioneDB.EseguiSPInTransazione(connFTD, Nothing, "SP_EXPORT_ARTICOLI_BILANCIA_GET_NEXT_BARCODE", COMPAR)

            strBarcode = COMPAR(1).Value

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
            strBarcode = ""
        Finally
            Call GestioneDB.KillConn(connFTD)
        End Try

        Return strBarcode

    End Function

#End Region

    ''' <summary>
    ''' Defaults applied before loading CALLANIA parameters: not CALLANIA, enabled, year "1900",
    ''' type "1", and prices and volumes Nothing.
    ''' </summary>
    Private Sub _parCallania_RESET()

        Try

            ' The item code is cleared too, so no code from a previously loaded item stays in
            ' _parCALLANIA.
            _parCALLANIA.CODARTICOLO = ""
            _parCALLANIA.ISCALLANIA = False
            _parCALLANIA.ANNO = "1900"
            _parCALLANIA.TIPOLOGIA = "1"
            _parCALLANIA.VOLUMEBOTTIGLIA = "0"
            _parCALLANIA.RISERVA = "0"
            _parCALLANIA.ABILITATO = True

            _parCALLANIA.PREZZO1 = Nothing
            _parCALLANIA.VOLUME1 = Nothing
            _parCALLANIA.PREZZO2 = Nothing
            _parCALLANIA.VOLUME2 = Nothing
            _parCALLANIA.PREZZO3 = Nothing
            _parCALLANIA.VOLUME3 = Nothing

        Catch ex As Exception
            Msg.Err(gestioneerrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

End Class
