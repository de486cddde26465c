' Aligns an order's prices with the master data, and loads and saves the general settings for
' tobacco orders and for import/export. Each lookup combo is refilled from a stored procedure
' every time its list opens. In the same loop, each row's code is appended to a string array, so a
' combo's SelectedIndex can be used directly as an index into its array. Choosing an item saves
' the matching code at once through a dedicated stored procedure, while selectImpostazioniGenerali
' reads all saved values back as display text only. Every handler that touches the database opens
' its own connection, releases it through GestioneDB.KillConn in Finally, and reports any
' exception through Msg.Err.
Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form

    'variabili comboLayout tabacchi
    Private _codiciCategorieTabacchi() As String
    ''' <summary>
    ''' Supplier codes, parallel to the items of _cmb_FornitoreTabacchi: the element at index i is
    ''' the code of item i, rebuilt on each DropDown.
    ''' </summary>
    Private _codiciFornitoriTabacchi() As String
    ''' <summary>
    ''' Default-article codes, parallel to the items of _cmbArticoloTabacchi in the same way, and
    ''' reset to Nothing before each reload.
    ''' </summary>
    Private _codiciArticoliTabacchi() As String

    'impostazioni import export

#Region " Layout Allineamento Prezzi "

    ''' <summary>
    ''' The connection is opened before the confirmation question, so answering no still opens and
    ''' closes a connection without changing anything.
    ''' </summary>
    Private Sub _bn_allineaConPrezziAnagrafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_allineaConPrezziAnagrafica.Click
        Dim connLocal As New SqlClient.SqlConnection

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            ' The question shows _numeroOrdine to the user, while the stored procedure below is
            ' keyed by _codOrdine.
            Dim domanda As String = "Aggiornare i Prezzi dei Prodotti presenti nell'Ordine n° " & CStr(_numeroOrdine) & " con quelli presenti in anagrafica ?"
            If Msg.Question(domanda, True, 0) Then

                ' Parameters(4) declares five slots, 0 to 4. The procedure reports failure only
                ' through the @msg output, not through an exception.
                Dim parameters(4) As SqlClient.SqlParameter
                parameters(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
                parameters(1) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 100)
                parameters(2) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
                parameters(3) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)
                parameters(4) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt, 0)

                GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_ALLINEA_PREZZI", parameters, 0)

                ' An empty @msg means success. Any other text is the procedure's error, which is
                ' shown to the user as it stands.
                If CStr(parameters(1).Value) = String.Empty Then
                    Dim msgInfo As String = "Allineamento Prezzi dell'Ordine n° " & CStr(_numeroOrdine) & " Riuscito!"
                    Msg.Info(msgInfo, True, 0)
                    ' The button doubles as a status display. Orange with a success caption, or
                    ' red with a failure caption, stays visible until other code resets it.
                    _bn_allineaConPrezziAnagrafica.BackColor = Color.Orange
                    _bn_allineaConPrezziAnagrafica.Text = "I Prezzi dell'Ordine n° " & CStr(_numeroOrdine) & " sono stati allineati."
                Else
                    _bn_allineaConPrezziAnagrafica.BackColor = Color.Red
                    _bn_allineaConPrezziAnagrafica.Text = "I Prezzi dell'Ordine n° " & CStr(_numeroOrdine) & " NON sono stati allineati."
                    Msg.Err(CStr(parameters(1).Value), True, 0)
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

#End Region

#Region " Layout Tabacchi - Sito Logista - Impostazioni Generali "

    ''' <summary>
    ''' aggiunge un elemento alla matrice
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        ' Growing by one works as follows. With Nothing, sizeMatrice stays 0 and ReDim creates a
        ' single slot, at index 0. With three elements, UBound is 2, so sizeMatrice is 3 and the
        ' array becomes indices 0 to 3. The new last slot is Nothing until the caller fills it.
        Dim sizeMatrice As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            sizeMatrice = UBound(matriceStringhe) + 1
        End If

        ' ReDim Preserve allocates a new array and copies the old elements into it. Because the
        ' parameter is ByRef, the caller's variable ends up pointing to the enlarged array.
        ReDim Preserve matriceStringhe(sizeMatrice)
    End Sub

    ''' <summary>
    ''' cerca un valore all'interno della matrice e 
    ''' se lo trova restituisce l'indice in cui è 
    ''' posizionato altrimenti -1
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        ' The scan returns the first matching index, so with duplicate values later positions are
        ' never reported. A Nothing array gives -1 without scanning.
        Dim valoreReturn As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe)
                ' The comparison uses the VB = string operator, so the result follows the file's
                ' Option Compare setting.
                If matriceStringhe(i) = elementoDaCercare Then
                    valoreReturn = i
                    Exit For
                End If
            Next
        End If

        Return valoreReturn

    End Function

    ''' <summary>
    ''' Gestione categoria tabacchi
    ''' </summary>
    Private Sub _cmb_CategoriaTabacchi_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_CategoriaTabacchi.DropDown
        ' The list is rebuilt each time the drop-down opens, so categories added in the database
        ' show up without reopening the form.
        Dim connLocal As New SqlClient.SqlConnection
        Dim rLocal As SqlClient.SqlDataReader = Nothing

        'pulisce variabili e oggetti
        _codiciCategorieTabacchi = Nothing

        ' The code array and the combo items are cleared together, so their indices start again
        ' from 0 in step.
        _cmb_CategoriaTabacchi.Items.Clear()

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            ' Column 0 of each row is stored as the code, and column 1, trimmed, becomes the
            ' visible text. Both are appended in the same iteration, which keeps array index i
            ' matched to combo item i.
            GestioneDB.FillReaderBySPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SELECT_CATEGORIE", Nothing, rLocal)
            While rLocal.Read
                'aggiorno la matrice
                aggiungiElementoMatriceStringhe(_codiciCategorieTabacchi)
                _codiciCategorieTabacchi(UBound(_codiciCategorieTabacchi)) = rLocal(0)
                'carico la combo
                _cmb_CategoriaTabacchi.Items.Add(rLocal(1).trim)
            End While
            ' The reader is closed only on the normal path. On an exception, the Finally block
            ' closes the connection instead.
            rLocal.Close()
            rLocal = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    Private Sub _cmb_CategoriaTabacchi_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_CategoriaTabacchi.SelectedIndexChanged
        Dim connLocal As New SqlClient.SqlConnection
        Try

            Dim codCat As String = ""
            ' With no selection, codCat stays empty and that empty string is still sent, so the
            ' saved category is set to blank.
            If _cmb_CategoriaTabacchi.SelectedIndex > -1 Then
                ' _codiciCategorieTabacchi is filled only by this combo's DropDown, so the
                ' selected index maps to the matching code.
                codCat = _codiciCategorieTabacchi(_cmb_CategoriaTabacchi.SelectedIndex)
            End If

            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()
            Dim parameters(0) As SqlClient.SqlParameter
            ' Each selection change is written straight away as the general category setting.
            ' There is no separate save step.
            parameters(0) = GestioneDB.GetPar__IN("@codCategoria", codCat, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SET_IMPOSTAZIONI_GENERALI_CAT_TABACCHI", parameters, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione Fornitore di tabacchi
    ''' </summary>
    Private Sub _cmb_FornitoreTabacchi_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_FornitoreTabacchi.DropDown
        ' This handler works like the category drop-down but uses the supplier procedure. The same
        ' procedure also feeds the import/export supplier combo.
        Dim connLocal As New SqlClient.SqlConnection
        Dim rLocal As SqlClient.SqlDataReader = Nothing

        'pulisce variabili e oggetti
        _codiciFornitoriTabacchi = Nothing

        _cmb_FornitoreTabacchi.Items.Clear()

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            ' The rows fill _codiciFornitoriTabacchi and the combo items in step, code from column
            ' 0 and trimmed name from column 1.
            GestioneDB.FillReaderBySPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", Nothing, rLocal)
            While rLocal.Read
                'aggiorno la matrice
                aggiungiElementoMatriceStringhe(_codiciFornitoriTabacchi)
                _codiciFornitoriTabacchi(UBound(_codiciFornitoriTabacchi)) = rLocal(0)
                'carico la combo
                _cmb_FornitoreTabacchi.Items.Add(rLocal(1).trim)
            End While
            rLocal.Close()
            rLocal = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    Private Sub _cmb_FornitoreTabacchi_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_FornitoreTabacchi.SelectedIndexChanged
        Dim connLocal As New SqlClient.SqlConnection
        Try

            Dim codFornitore As String = ""
            ' With index -1 an empty code is saved, which clears the tobacco supplier setting.
            If _cmb_FornitoreTabacchi.SelectedIndex > -1 Then
                ' _codiciFornitoriTabacchi is filled only by this combo's DropDown, so the
                ' selected index maps to the matching code.
                codFornitore = _codiciFornitoriTabacchi(_cmb_FornitoreTabacchi.SelectedIndex)
            End If

            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()
            Dim parameters(0) As SqlClient.SqlParameter
            parameters(0) = GestioneDB.GetPar__IN("@codFornitore", codFornitore, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SET_IMPOSTAZIONI_GENERALI_FORN_TABACCHI", parameters, 0)
            ' After saving, this clears _codFornitore, the field that the import/export supplier
            ' selection fills.
            _codFornitore = String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione Prodotto di default nell'aggiunta di nuovi 
    ''' elementi nell'ordine di tabacchi
    ''' </summary>
    Private Sub _cmbArticoloTabacchi_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbArticoloTabacchi.DropDown
        ' This rebuilds the default-article list on every opening. The code of row i goes to
        ' _codiciArticoliTabacchi(i), and its trimmed name to combo item i.
        Dim connLocal As New SqlClient.SqlConnection
        Dim rLocal As SqlClient.SqlDataReader = Nothing

        'pulisce variabili e oggetti
        _codiciArticoliTabacchi = Nothing

        _cmbArticoloTabacchi.Items.Clear()

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            ' No parameters are passed, so the list does not depend on the category or supplier
            ' chosen above.
            GestioneDB.FillReaderBySPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_DEFAULT_TABACCHI", Nothing, rLocal)
            While rLocal.Read
                'aggiorno la matrice
                aggiungiElementoMatriceStringhe(_codiciArticoliTabacchi)
                _codiciArticoliTabacchi(UBound(_codiciArticoliTabacchi)) = rLocal(0)
                'carico la combo
                _cmbArticoloTabacchi.Items.Add(rLocal(1).trim)
            End While
            rLocal.Close()
            rLocal = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    Private Sub _cmbArticoloTabacchi_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbArticoloTabacchi.SelectedIndexChanged
        Dim connLocal As New SqlClient.SqlConnection
        Try

            Dim codArticolo As String = ""
            ' An empty selection saves an empty article code through the procedure below.
            If _cmbArticoloTabacchi.SelectedIndex > -1 Then
                ' _codiciArticoliTabacchi is filled only by this combo's DropDown, so the
                ' selected index maps to the matching code.
                codArticolo = _codiciArticoliTabacchi(_cmbArticoloTabacchi.SelectedIndex)
            End If

            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()
            Dim parameters(0) As SqlClient.SqlParameter
            parameters(0) = GestioneDB.GetPar__IN("@codArticolo", codArticolo, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SET_IMPOSTAZIONI_GENERALI_PROD_TABACCHI", parameters, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione Inserimento nuovi prodotti in ordine tabacchi
    ''' </summary>
    Private Sub _cmb_invioProdottiTabacchi_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_invioProdottiTabacchi.DropDown
        ' The three options are fixed in code rather than read from the database. Index 0 maps to
        ' "1", index 1 to "2" and index 2 to "3".
        Try
            'pulisce variabili e oggetti
            _listeTabacchi = Nothing
            _cmb_invioProdottiTabacchi.Items.Clear()

            'aggiunge elementi alla combo
            aggiungiElementoMatriceStringhe(_listeTabacchi)
            ' Each option adds a slot and then fills it with its code right away, so the code
            ' array and the item list stay the same length.
            _listeTabacchi(UBound(_listeTabacchi)) = "1"
            _cmb_invioProdottiTabacchi.Items.Add("Chiedi Sempre")
            aggiungiElementoMatriceStringhe(_listeTabacchi)
            _listeTabacchi(UBound(_listeTabacchi)) = "2"
            _cmb_invioProdottiTabacchi.Items.Add("Invia senza Chiedere")
            aggiungiElementoMatriceStringhe(_listeTabacchi)
            _listeTabacchi(UBound(_listeTabacchi)) = "3"
            _cmb_invioProdottiTabacchi.Items.Add("Non Inviare Mai")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _cmb_invioProdottiTabacchi_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_invioProdottiTabacchi.SelectedIndexChanged
        Dim connLocal As New SqlClient.SqlConnection
        Try

            Dim tipoInvio As String = ""
            ' For example, picking "Invia senza Chiedere" gives SelectedIndex 1, so "2" is sent
            ' below as a one-character value.
            If _cmb_invioProdottiTabacchi.SelectedIndex > -1 Then
                ' _listeTabacchi is filled only by this combo's DropDown, with "1", "2" and "3".
                tipoInvio = _listeTabacchi(_cmb_invioProdottiTabacchi.SelectedIndex)
            End If

            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()
            Dim parameters(0) As SqlClient.SqlParameter
            ' The value must fit Char(1). The codes "1" to "3" meet this, and with no selection an
            ' empty string is sent.
            parameters(0) = GestioneDB.GetPar__IN("@tipoInvio", tipoInvio, SqlDbType.Char, 1)
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SET_IMPOSTAZIONI_GENERALI_INVIO_NEW_TABACCHI", parameters, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    ''' <summary>
    ''' Selezione di tutti i parametri impostati nel layout
    ''' </summary>
    Private Sub selectImpostazioniGenerali()
        Dim connLocal As New SqlClient.SqlConnection

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            ' All five values are output parameters. Their sizes have to be large enough for what
            ' the procedure returns, or the text is cut off.
            Dim parameters(4) As SqlClient.SqlParameter
            parameters(0) = GestioneDB.GetPar_OUT("@categoria", "", SqlDbType.VarChar, 200)
            parameters(1) = GestioneDB.GetPar_OUT("@percorsoLogista", "", SqlDbType.VarChar, 8000)
            parameters(2) = GestioneDB.GetPar_OUT("@Fornitore", "", SqlDbType.VarChar, 200)
            parameters(3) = GestioneDB.GetPar_OUT("@Articolo", "", SqlDbType.VarChar, 100)
            parameters(4) = GestioneDB.GetPar_OUT("@statoInvioNewProdotti", "", SqlDbType.Char, 1)

            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", parameters, 0)

            ' Only the shown text is set here. The code arrays are not filled, so no code is tied
            ' to these texts until the matching DropDown loads its list.
            _cmb_CategoriaTabacchi.Text = CStr(parameters(0).Value)
            ' The Logista path is plain text, and the save button writes it back, trimmed.
            _txt_linkLogista.Text = CStr(parameters(1).Value)
            _cmb_FornitoreTabacchi.Text = CStr(parameters(2).Value)
            _cmbArticoloTabacchi.Text = CStr(parameters(3).Value)
            ' This reverses the mapping built in the invio DropDown. Any value other than "1", "2"
            ' or "3" leaves the combo text as it was.
            Select Case CStr(parameters(4).Value)
                Case "1"
                    _cmb_invioProdottiTabacchi.Text = "Chiedi Sempre"
                Case "2"
                    _cmb_invioProdottiTabacchi.Text = "Invia senza Chiedere"
                Case "3"
                    _cmb_invioProdottiTabacchi.Text = "Non Inviare Mai"
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione del percorso sito logista
    ''' </summary>
    Private Sub _bn_salvaSitoLogista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_salvaSitoLogista.Click
        Dim connLocal As New SqlClient.SqlConnection
        Try

            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()
            Dim parameters(0) As SqlClient.SqlParameter
            ' The text is trimmed before saving, and an empty box saves an empty path. Nothing is
            ' saved until this button is pressed, unlike the combos, which save on selection.
            parameters(0) = GestioneDB.GetPar__IN("@percorsoLogista", _txt_linkLogista.Text.Trim, SqlDbType.VarChar, 8000)
            GestioneDB.EseguiSPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SET_IMPOSTAZIONI_GENERALI_SITO_LOGISTA", parameters, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

#End Region

#Region " Parametri Import Export "

    ''' <summary>
    ''' This uses the same supplier procedure as the tobacco supplier combo, but stores the codes in
    ''' _listaFornitori, in step with this combo's items.
    ''' </summary>
    Private Sub _cmb_fornitoreForImportExport_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles _cmb_fornitoreForImportExport.DropDown
        Dim connLocal As New SqlClient.SqlConnection
        Dim rLocal As SqlClient.SqlDataReader = Nothing

        'pulisce variabili e oggetti
        _listaFornitori = Nothing

        ' Clearing _listaFornitori and the items together keeps index i of the array matched to
        ' item i after the reload.
        _cmb_fornitoreForImportExport.Items.Clear()

        Try
            connLocal.ConnectionString = GestioneDB.CNS(0)
            connLocal.Open()

            ' This uses its own array _listaFornitori, so loading it does not disturb the codes of
            ' the tobacco combos.
            GestioneDB.FillReaderBySPInTransazione(connLocal, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", Nothing, rLocal)
            While rLocal.Read
                'aggiorno la matrice
                aggiungiElementoMatriceStringhe(_listaFornitori)
                _listaFornitori(UBound(_listaFornitori)) = rLocal(0)
                'carico la combo
                _cmb_fornitoreForImportExport.Items.Add(rLocal(1).trim)
            End While
            rLocal.Close()
            rLocal = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connLocal)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the tobacco combos, this selection does not write to the database. It only stores the
    ''' code in _codFornitore and refreshes the import/export controls.
    ''' </summary>
    Private Sub _cmb_fornitoreForImportExport_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_fornitoreForImportExport.SelectedIndexChanged
        Try

            'seleziona il fornitore selezionato
            If _cmb_fornitoreForImportExport.SelectedIndex > -1 Then
                ' When nothing is selected, _codFornitore keeps its previous value instead of
                ' being cleared.
                _codFornitore = _listaFornitori(_cmb_fornitoreForImportExport.SelectedIndex)
            End If

            enableControlsImportExport()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three combos. It tells them apart by the control's Name, so renaming any
    ''' of them means no case matches and its index is no longer stored.
    ''' </summary>
    Private Sub _cmbs_ImportExport_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_ImportExport.SelectedIndexChanged, _cmb_EstenzioneImportExport.SelectedIndexChanged, _cmbEventoImportExport.SelectedIndexChanged
        Try

            Select Case CType(sender, ComboBox).Name
                Case "_cmb_ImportExport"
                    ' The stored value is the raw SelectedIndex, so reordering the items in this
                    ' combo changes the meaning of _importExport_Tipo.
                    _importExport_Tipo = _cmb_ImportExport.SelectedIndex
                    ' For type 1 the event list is cut to its first entry. For any other type,
                    ' "Pressione Pulsante Spedisci" is added back if only one entry remains.
                    If _importExport_Tipo = 1 Then
                        If _cmbEventoImportExport.Items.Count = 2 Then
                            _cmbEventoImportExport.Items.RemoveAt(1)
                        End If
                        ' Here the file-name box is shown whenever the checkbox is unchecked,
                        ' whatever the type. The checkbox handler, by contrast, also hides it for
                        ' type 1.
                        If _chk_BELNEZAImportExport.Checked Then
                            _txtPLUS_nomeFileImportExport.Visible = False
                        Else
                            _txtPLUS_nomeFileImportExport.Visible = True
                        End If
                        _txtPLUS_nomeFileImportExport.Text = String.Empty
                    Else
                        If _cmbEventoImportExport.Items.Count = 1 Then
                            _cmbEventoImportExport.Items.Add("Pressione Pulsante Spedisci")
                        End If
                        If _chk_BELNEZAImportExport.Checked Then
                            _txtPLUS_nomeFileImportExport.Visible = False
                        Else
                            _txtPLUS_nomeFileImportExport.Visible = True
                        End If
                        _txtPLUS_nomeFileImportExport.Text = String.Empty
                    End If
                Case "_cmb_EstenzioneImportExport"
                    ' As with the type, the extension and event are kept as item indices, not as
                    ' texts.
                    _importExport_Estenzione = _cmb_EstenzioneImportExport.SelectedIndex
                Case "_cmbEventoImportExport"
                    _importExport_Evento = _cmbEventoImportExport.SelectedIndex
            End Select


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _chk_BELNEZAImportExport_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _chk_BELNEZAImportExport.CheckedChanged
        Try

            ' Checking the box fixes the path to a preset address, hides the path and file-name
            ' boxes, and forces extension index 0 with the text "Xml". It also locks the extension
            ' combo so that this choice cannot be changed.
            If _chk_BELNEZAImportExport.Checked Then
                _txtPLUS_percorsoImportExport.Text = "http://ordini-servizio.example/lab/ordini/"
                _txtPLUS_percorsoImportExport.Visible = False
                _txtPLUS_percorsoImportExport.Enabled = False
                ' _importExport_Estenzione is set directly to 0, next to the Text assignment, so
                ' the stored index matches "Xml" whether or not the combo raises its change event.
                _importExport_Estenzione = 0
                _cmb_EstenzioneImportExport.Text = "Xml"
                _cmb_EstenzioneImportExport.Enabled = False
                _txtPLUS_nomeFileImportExport.Visible = False
                _txtPLUS_nomeFileImportExport.Text = String.Empty
            Else
                ' Unchecking clears the preset path and re-enables the path and extension
                ' controls, but leaves _importExport_Estenzione at the value it last had.
                _txtPLUS_percorsoImportExport.Text = String.Empty
                _txtPLUS_percorsoImportExport.Visible = True
                _txtPLUS_percorsoImportExport.Enabled = True
                _cmb_EstenzioneImportExport.Enabled = True

                ' When the box is unchecked, the file-name box is shown only for types other than
                ' 1, and in both cases it is emptied.
                If _importExport_Tipo = 1 Then
                    _txtPLUS_nomeFileImportExport.Visible = False
                    _txtPLUS_nomeFileImportExport.Text = String.Empty
                Else
                    _txtPLUS_nomeFileImportExport.Visible = True
                    _txtPLUS_nomeFileImportExport.Text = String.Empty
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


End Class
