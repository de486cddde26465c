' Edits an operator record in a Windows form: the Operatore setter copies a structure into the
' controls, fills the bonus list from two stored procedures and loads consumption settings. The
' user then builds bonus entries for an article or a category, and the Add handler turns each into
' a sentence in _lstCompensi. Helper functions read those sentences back by counting
' space-separated words, so every entry must keep the same word layout. The drop-down combos are
' refilled from stored procedures each time they open, and CalcolaTotali recomputes the cash fund
' totals whenever a denomination count changes. Ripulisci walks the control tree to reset the
' form.
Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

#Region "Variabili e Proprietà"
    ''' <summary>
    ''' Write-only entry point that loads an operator into the form; any exception is reported
    ''' through Msg.Err instead of reaching the caller.
    ''' </summary>
    Public WriteOnly Property Operatore() As _Strutture.Operatore
        Set(ByVal value As _Strutture.Operatore)
            Try
                ' Keeps the whole structure in _artOperatore, so values that have no control of
                ' their own stay available to the rest of the class.
                _artOperatore = value

                WriteTextValue(_txtCodOperatore, value.codice)
                WriteTextValue(_txtDenominazione, value.denominazione)
                WriteTextValue(_txtCognome, value.cognome)
                WriteTextValue(_txtNome, value.nome)
                WriteTextValue(_txtVia, value.via)
                ' Combo items are loaded only when the drop-down opens, so the stored value is
                ' added first if it is missing; otherwise SelectedItem could not select it. A
                ' Nothing value selects the blank item.
                With _cmbComune
                    If Not IsNothing(value.comune) Then
                        If Not .Items.Contains(value.comune) Then .Items.Add(value.comune)
                        .SelectedItem = value.comune
                    Else
                        .SelectedItem = ""
                    End If
                End With
                WriteTextValue(_txtTelefono, value.telefono)
                WriteTextValue(_txtFax, value.fax)
                WriteTextValue(_txtCellulare, value.cellulare)
                WriteTextValue(_txtMail, value.mail)
                WriteTextValue(_txtWeb, value.web)
                WriteTextValue(_txtCodFiscale, value.codiceFiscale)
                WriteTextValue(_txtIva, value.iva)
                WriteTextValue(_txtBarcode, value.barcode)
                _codiceAzienda = value.codiceAzienda
                With _cmbTipologiaOperatore
                    If Not IsNothing(value.tipologiaoperatore) Then
                        If Not .Items.Contains(value.tipologiaoperatore) Then .Items.Add(value.tipologiaoperatore)
                        .SelectedItem = value.tipologiaoperatore
                    Else
                        .SelectedItem = ""
                    End If
                End With

                ' Denomination counts for the cash fund; each TextChanged fires CalcolaTotali, so
                ' the total fields update while these are written.
                WriteTextValue(_txt500E, value.fc500e)
                WriteTextValue(_txt200E, value.fc200e)
                WriteTextValue(_txt100E, value.fc100e)
                WriteTextValue(_txt50E, value.fc50e)
                WriteTextValue(_txt20E, value.fc20e)
                WriteTextValue(_txt10E, value.fc10e)
                WriteTextValue(_txt5E, value.fc5e)
                WriteTextValue(_txt2E, value.fc2e)
                WriteTextValue(_txt1E, value.fc1e)
                WriteTextValue(_txt05E, value.fc50c)
                WriteTextValue(_txt02E, value.fc20c)
                WriteTextValue(_txt01E, value.fc10c)
                WriteTextValue(_txt005E, value.fc5c)
                WriteTextValue(_txt002E, value.fc2c)
                WriteTextValue(_txt001E, value.fc1c)

                WriteTextValue(_txtUtente, value.utente)
                ' The password goes into both boxes so that a loaded operator starts with a
                ' matching confirmation.
                WriteTextValue(_txtPwd, value.password)
                WriteTextValue(_txtConfermaPwd, value.password)
                _dtpInizioPwd.Value = value.dataInizioPwd
                _dtpFinePwd.Value = value.dataFinePwd
                _chkPwdNoScad.Checked = value.noScadenzaPwd
                WriteTextValue(_txtImpronteBiometriche, value.improntaBiometrica)

                ' Cleared once here because both following calls only append, first the category
                ' bonuses, then the article bonuses.
                _lstCompensi.Items.Clear()
                'prendo le categorie di sconto per l'operatore specifico.
                AggiornaListaAgevolazioni(value.codice, "SP_SELECT_OPERATORI_CATEGORIE_BYCODE")
                'prendo gli articoli di sconto per l'operatore specifico.
                AggiornaListaAgevolazioni(value.codice, "SP_SELECT_OPERATORI_ARTICOLI_BYCODE")

                ' The outcome of selezionaAutoconsumo is only checked for success; a False result
                ' shows an error but the rest of the load still runs.
                If Not selezionaAutoconsumo(value.codice) Then
                    Msg.Err("Errore nel recupero dei settagi dei consumi.", True, 0)
                End If

                ' Button captions are set from localization keys after loading, which switches the
                ' buttons to their edit-mode labels.
                _bnInserisce.Text = Localizzazione._DG("00440517")
                _bnAnnulla.Text = Localizzazione._DG("00440518")
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Fills the article box, which also enables the compensation fields through
    ''' _txtArticolo_TextChanged.
    ''' </summary>
    Public WriteOnly Property ArticoloSelezionato() As String
        Set(ByVal value As String)
            Try
                WriteTextValue(_txtArticolo, value)
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try

        End Set
    End Property

#End Region

    ''' <summary>
    ''' Looks up an operator type by its name through an output parameter; the caller supplies pConn
    ''' and must have opened it, since the connection is neither opened nor closed here.
    ''' </summary>
    Private Function GetTipologiaOperatore(ByVal pConn As SqlClient.SqlConnection, ByVal denominazione As String) As String
        Dim cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim Par As New SqlClient.SqlParameter
        Dim Res As New SqlClient.SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_TIPOLOGIAOPERATORE_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                Par = AddParameter(cmd, "@denominazione", ParameterDirection.Input, denominazione, SqlDbType.VarChar, 50)
                ' @value is a TinyInt output, so the result is a small numeric code returned as
                ' its string form, for example 3 gives "3".
                Res = AddParameter(cmd, "@value", ParameterDirection.Output, 0, SqlDbType.TinyInt, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return Res.Value.ToString
    End Function

    ''' <summary>
    ''' Runs one of the two bonus procedures for an operator code and appends a readable sentence
    ''' per row to _lstCompensi. Interrogazione both names the procedure and selects which column
    ''' (CATEGORIA or ARTICOLO) is read.
    ''' </summary>
    Private Sub AggiornaListaAgevolazioni(ByVal Codice As String, ByVal Interrogazione As String)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim Lettore As SqlClient.SqlDataReader
        Dim Riga As String
        Try
            ' _conn is shared with PopolaComboBox; it is created on first use, opened here and
            ' closed again in Finally, so no call leaves it open.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = Interrogazione
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@CODICE", ParameterDirection.Input, Codice, SqlDbType.NChar, 16)
            End With

            'qui eseguo l'interrogazione.
            Lettore = cmd.ExecuteReader
            While Lettore.Read
                Riga = ""
                ' Any procedure name other than the two handled ones leaves Riga empty, so its
                ' rows add nothing.
                Select Case Interrogazione
                    Case "SP_SELECT_OPERATORI_CATEGORIE_BYCODE"
                        If Lettore("BONUS") <> "0" Then
                            Riga = "Bonus di " & Lettore("BONUS") & " euro sulla categoria " & Lettore("CATEGORIA")
                        End If

                        ' Checked after the fixed bonus, so a row with both values non-zero ends
                        ' up as the percentage text, e.g. BONUS 5 and ALIQBONUS 10 gives "Bonus
                        ' del 10 % ...".
                        If Lettore("ALIQBONUS") <> "0" Then
                            Riga = "Bonus del " & Lettore("ALIQBONUS") & " % sulla categoria " & Lettore("CATEGORIA")
                        End If

                    Case "SP_SELECT_OPERATORI_ARTICOLI_BYCODE"
                        If Lettore("BONUS") <> "0" Then
                            Riga = "Bonus di " & Lettore("BONUS") & " euro sull' articolo " & Lettore("ARTICOLO")
                        End If

                        If Lettore("ALIQBONUS") <> "0" Then
                            Riga = "Bonus del " & Lettore("ALIQBONUS") & " % sull' articolo " & Lettore("ARTICOLO")
                        End If
                End Select

                ' Rows where both values are "0" produce no entry.
                If Riga <> "" Then
                    _lstCompensi.Items.Add(Riga)
                End If
            End While
            Lettore.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' The four GotFocus handlers keep choices mutually exclusive: focusing percentage clears fixed
    ''' and vice versa, and focusing article clears category and vice versa.
    ''' </summary>
    Private Sub _txtCompensoPercentuale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCompensoPercentuale.GotFocus
        _txtCompensoFisso.Text = ""
    End Sub

    Private Sub _txtCompensoFisso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCompensoFisso.GotFocus
        _txtCompensoPercentuale.Text = ""
    End Sub

    Private Sub _txtArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtArticolo.GotFocus
        _cmbCategoria.Text = ""
    End Sub

    Private Sub _cmbCategoria_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCategoria.GotFocus
        _txtArticolo.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the category first so that only an article can be the target, then opens the generic
    ''' search modally on ARTICOLI for an operator caller.
    ''' </summary>
    Private Sub _bnArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnArticolo.Click
        Try
            _cmbCategoria.Text = ""
            Dim z10 As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "ARTICOLI", _Enumerazioni.ValueCallerToReturned.Operatore, _Enumerazioni.ModalityQuery.ArticoloForm, "")
            z10.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking an entry removes it from the list.
    ''' </summary>
    Private Sub _lstCompensi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCompensi.DoubleClick
        _lstCompensi.Items.Remove(_lstCompensi.SelectedItem)
    End Sub

    ''' <summary>
    ''' Adds one bonus entry when an amount and a target are both filled. An article takes priority
    ''' over a category, and a percentage over a fixed amount, although the focus handlers normally
    ''' leave only one of each.
    ''' </summary>
    Private Sub _bnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAggiungi.Click
        Dim newStringa As String = ""
        Dim isArticolo As Boolean = True
        Try

            If ((_txtCompensoFisso.Text <> "") Or (_txtCompensoPercentuale.Text <> "")) And ((_txtArticolo.Text <> "") Or (_cmbCategoria.Text <> "")) Then

                ' An existing entry for the same target is removed first, so adding again replaces
                ' the old bonus instead of duplicating it.
                If (_txtArticolo.Text <> "") Then
                    ControlloRidondanzaLista(isArticolo, _txtArticolo.Text)
                Else
                    isArticolo = False
                    ControlloRidondanzaLista(isArticolo, _cmbCategoria.Text)
                End If

                ' The sentence is built from localized fragments around the amount and the target
                ' name; the parsing helpers below rely on it having the same word positions as the
                ' sentences built in AggiornaListaAgevolazioni.
                If isArticolo = False Then
                    If _txtCompensoPercentuale.Text <> "" Then
                        newStringa = Localizzazione._DG("00440530") & _txtCompensoPercentuale.Text & Localizzazione._DG("00440531") & _cmbCategoria.Text
                    Else
                        newStringa = Localizzazione._DG("00440532") & _txtCompensoFisso.Text & Localizzazione._DG("00440533") & _cmbCategoria.Text
                    End If
                ElseIf isArticolo = True Then
                    If _txtCompensoPercentuale.Text <> "" Then
                        newStringa = Localizzazione._DG("00440534") & _txtCompensoPercentuale.Text & Localizzazione._DG("00440535") & _txtArticolo.Text
                    Else
                        newStringa = Localizzazione._DG("00440536") & _txtCompensoFisso.Text & Localizzazione._DG("00440537") & _txtArticolo.Text
                    End If

                End If

                If newStringa <> "" Then
                    _lstCompensi.Items.Add(newStringa)
                End If
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the first entry of the same kind (article or category) whose description equals
    ''' Descrizione and removes it.
    ''' </summary>
    Private Sub ControlloRidondanzaLista(ByVal isArticolo As Boolean, ByVal Descrizione As String)
        Try
            For i = 0 To _lstCompensi.Items.Count - 1
                If EUnArticolo(i) = isArticolo And ritornaDescrizione(i) = Descrizione Then
                    _lstCompensi.Items.RemoveAt(i)
                    ' Leaving right after RemoveAt is required: the loop bound was fixed at the
                    ' start, and the shortened list would make later indexes fail.
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The amount fields are enabled only while a target is chosen; the category handler below does
    ''' the same, and whichever box changed last decides the state.
    ''' </summary>
    Private Sub _txtArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtArticolo.TextChanged
        Try
            If _txtArticolo.Text <> "" Then
                _txtCompensoFisso.Enabled = True
                _txtCompensoPercentuale.Enabled = True
            Else
                _txtCompensoFisso.Enabled = False
                _txtCompensoPercentuale.Enabled = False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _cmbCategoria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCategoria.TextChanged
        Try
            If _cmbCategoria.Text <> "" Then
                _txtCompensoFisso.Enabled = True
                _txtCompensoPercentuale.Enabled = True
            Else
                _txtCompensoFisso.Enabled = False
                _txtCompensoPercentuale.Enabled = False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text after the sixth word, i.e. the article or category name. For "Bonus del 10
    ''' % sulla categoria Pane", TrovaFineParolaN(...,5) stops on the space after "categoria" and
    ''' Mid starts one character later, giving "Pane".
    ''' </summary>
    Private Function ritornaDescrizione(ByVal indice As Integer) As String
        ritornaDescrizione = Mid(CStr(_lstCompensi.Items(indice)), TrovaFineParolaN(CStr(_lstCompensi.Items(indice)), 5) + 1)
    End Function

    ''' <summary>
    ''' Returns the characters from position 14 up to the next space, using
    ''' CatturaStringaFinoASpazio.
    ''' </summary>
    Private Function ritornaAgevolazione(ByVal indice As Integer) As String
        ritornaAgevolazione = CatturaStringaFinoASpazio(CStr(_lstCompensi.Items(indice)), 14)
    End Function

    ''' <summary>
    ''' Refills a combo from the first column of a stored procedure's rows, using the shared _conn
    ''' the same way AggiornaListaAgevolazioni does.
    ''' </summary>
    Private Sub PopolaComboBox(ByVal Combo As ComboBox, ByVal Interrogazione As String)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim Lettore As SqlClient.SqlDataReader
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = Interrogazione
                .CommandType = CommandType.StoredProcedure
            End With
            Lettore = cmd.ExecuteReader
            Combo.Items.Clear()
            ' A blank first item lets the user choose no value and matches the "" that the
            ' Operatore setter selects for missing values.
            Combo.Items.Add("")
            With Lettore
                While .Read
                    If Not IsNothing(Lettore(0)) Then
                        Combo.Items.Add(Lettore(0))
                    End If
                End While
                .Close()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Tests whether the entry is a percentage bonus by checking the character after the third
    ''' word. For "Bonus del 10 % sulla ..." the end of word three is the space at 13 and character
    ''' 14 is "%"; for "Bonus di 5 euro ..." it is "e".
    ''' </summary>
    Private Function EInPercentuale(ByVal indice As Integer) As Boolean
        If Mid(CStr(_lstCompensi.Items(indice)), TrovaFineParolaN(CStr(_lstCompensi.Items(indice)), 2) + 1, 1) = "%" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Combos are reloaded on every open, so list changes in the database show up without reopening
    ''' the form.
    ''' </summary>
    Private Sub _cmbCategoria_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCategoria.DropDown
        Try
            PopolaComboBox(_cmbCategoria, "SP_SELECT_DENOMINAZIONE_CATEGORIE")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        Try
            PopolaComboBox(_cmbComune, "SP_SELECT_COMUNE")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _cmbTipologiaOperatore_DropDown1(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaOperatore.DropDown
        Try
            PopolaComboBox(_cmbTipologiaOperatore, "SP_SELECT_DENOMINAZIONE_TIPOLOGIEOPERATORI")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for all fifteen denomination boxes; it recomputes every total from scratch
    ''' instead of adjusting by the changed box.
    ''' </summary>
    Private Sub CalcolaTotali(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txt500E.TextChanged, _txt20E.TextChanged, _
    _txt200E.TextChanged, _txt10E.TextChanged, _txt100E.TextChanged, _txt5E.TextChanged, _txt50E.TextChanged, _txt2E.TextChanged, _
    _txt1E.TextChanged, _txt05E.TextChanged, _txt02E.TextChanged, _txt01E.TextChanged, _txt005E.TextChanged, _txt002E.TextChanged, _txt001E.TextChanged
        Try
            ' Each count is multiplied by its face value; blank or non-numeric counts count as
            ' zero. E.g. 2 in the 50 box and 3 in the 0.50 box give notes 100, coins 1.5 and a
            ' fund of 101.5.
            Dim totBanconote As Single = (ConvertiOggettoinSingle(_txt500E.Text) * 500) + (ConvertiOggettoinSingle(_txt200E.Text) * 200) + _
                                                (ConvertiOggettoinSingle(_txt100E.Text) * 100) + (ConvertiOggettoinSingle(_txt50E.Text) * 50) + _
                                                (ConvertiOggettoinSingle(_txt20E.Text) * 20) + (ConvertiOggettoinSingle(_txt10E.Text) * 10) + _
                                                (ConvertiOggettoinSingle(_txt5E.Text) * 5)

            Dim totMonete As Single = (ConvertiOggettoinSingle(_txt2E.Text) * 2) + (ConvertiOggettoinSingle(_txt1E.Text) * 1) + _
                                                (ConvertiOggettoinSingle(_txt05E.Text) * 0.5) + (ConvertiOggettoinSingle(_txt02E.Text) * 0.2) + _
                                                (ConvertiOggettoinSingle(_txt01E.Text) * 0.1) + (ConvertiOggettoinSingle(_txt005E.Text) * 0.05) + _
                                                (ConvertiOggettoinSingle(_txt002E.Text) * 0.02) + (ConvertiOggettoinSingle(_txt001E.Text) * 0.01)

            Dim totFondo As Single = totBanconote + totMonete
            ' The Single totals are converted implicitly to text for display.
            _txtTotBanconote.Text = totBanconote
            _txtTotMonete.Text = totMonete
            _txtTotFondo.Text = totFondo
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a field into a Single: Nothing and non-numeric values give 0, for example "12" gives
    ''' 12 and "" or "abc" give 0.
    ''' </summary>
    Private Function ConvertiOggettoinSingle(ByVal Campo As Object) As Single
        ConvertiOggettoinSingle = 0
        If IsNothing(Campo) Then
            ConvertiOggettoinSingle = 0
        Else
            If IsNumeric(Campo) Then
                ConvertiOggettoinSingle = CSng(Campo)
            End If
        End If
    End Function

    ''' <summary>
    ''' Tests whether the entry concerns an article: the first character after the fifth word is "a"
    ''' in "... sull' articolo X" but "c" in "... sulla categoria X".
    ''' </summary>
    Private Function EUnArticolo(ByVal indice As Integer) As Boolean
        If Mid(CStr(_lstCompensi.Items(indice)), TrovaFineParolaN(CStr(_lstCompensi.Items(indice)), 4) + 1, 1) = "a" Then
            Return True
        End If
        Return False
    End Function

#Region "Ripulisci"

    ''' <summary>
    ''' Recursively resets a container by exact runtime type name. GroupBoxes are descended into and
    ''' a TabControl's pages are each cleaned; controls inside any other container type are not
    ''' visited.
    ''' </summary>
    Private Sub Ripulisci(ByRef ContainerToClean As Control)
        Dim obj As Control
        For Each obj In ContainerToClean.Controls
            Dim tipo As String = obj.GetType.ToString()
            If tipo.Equals("System.Windows.Forms.GroupBox") Then
                Ripulisci(obj)
            ElseIf tipo.Equals("System.Windows.Forms.TabControl") Then
                Dim subobj As Control
                For Each subobj In obj.Controls
                    Ripulisci(subobj)
                Next
            ElseIf tipo.Equals("System.Windows.Forms.TextBox") OrElse tipo.Equals("Retail.textBoxCustomPlus") Then
                obj.ResetText()
            ElseIf tipo.Equals("System.Windows.Forms.ComboBox") Then
                ' Only the item list is cleared; the combos refill themselves the next time they
                ' open.
                CType(obj, ComboBox).Items.Clear()
            ElseIf tipo.Equals("System.Windows.Forms.CheckBox") Then
                ' _chkBloccaSforamento is the one checkbox whose reset state is checked; every
                ' other checkbox is unchecked.
                If CType(obj, CheckBox).Name = "_chkBloccaSforamento" Then
                    CType(obj, CheckBox).Checked = True
                Else
                    CType(obj, CheckBox).Checked = False
                End If
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Returns the position that ends word parolaCercata + 1 in a sentence, counting from 1. The
    ''' first loop moves to the space after word one, then each pass skips spaces and walks to the
    ''' end of the next word.
    ''' </summary>
    Private Function TrovaFineParolaN(ByVal stringa As String, ByVal parolaCercata As Integer) As Integer
        Dim index As Integer = 1
        Dim cont As Integer = 0

        ' The first word is always skipped, which is why callers pass one less than the word they
        ' need.
        While Mid(stringa, index, 1) <> " "
            index += 1
        End While

        While cont < parolaCercata
            While Mid(stringa, index, 1) = " "
                index += 1
            End While

            ' The length test stops on the last character when the word ends the string, since
            ' there is no trailing space to reach.
            While (Mid(stringa, index, 1) <> " ") And (index < Len(stringa))
                index += 1
            End While

            cont += 1
        End While

        ' For a word followed by a space this is the space's position, so callers add 1 to reach
        ' the next word.
        Return index
    End Function

    ''' <summary>
    ''' Collects characters starting at position inizio and stops at the first space.
    ''' </summary>
    Private Function CatturaStringaFinoASpazio(ByVal stringa As String, ByVal inizio As Integer) As String
        Dim str As String = ""

        While Mid(stringa, inizio, 1) <> " "
            str = str & Mid(stringa, inizio, 1)
            inizio += 1
        End While

        Return str
    End Function

End Class
