' Handles fidelity card work for the customer form: moving value onto or off a card through a
' stored procedure, editing the product categories excluded from fidelity for the current
' customer, printing a card, resetting all scalar-plus cards, and quick inserts into the
' sensitive-notes box. For card movements, the keypad OK handler decides whether the card is
' already stored. If it is, it calls movimentoFidelity, which returns the procedure's outcome code
' and leaves the new balance in _valoreDopoRicarica. The handler then copies that balance into the
' text box and the card array, and codificaErroreMovimentoFidelity turns failure codes into
' messages. For exclusions, selectCategorieEscluseForFidelity loads the in-memory "Lista" table,
' the combo adds rows and a double-click removes them; the add and remove handlers need that table
' to exist first. movimentoFidelity and the combo dropdown share the _conn field, while the other
' database methods declare a local _conn that hides it.
Imports System.Data.SqlClient

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region " Funzioni/Procedure "


    ''' <summary>
    ''' Linear search on the codice field that returns the index of the first match, or -1 when the
    ''' array is Nothing or nothing matches. For example, with codici {"A","B","B"} a search for "B"
    ''' returns 1.
    ''' </summary>
    Private Function ricercaElementoMatriceFidelityByCodice(ByRef matriceFidelity() As _Strutture.Fidelity, ByVal elementoDaCercare As String) As Integer
        Dim risultato As Integer = -1


        If Not (IsNothing(matriceFidelity)) Then
            For i = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).codice = elementoDaCercare Then
                    risultato = i
                    Exit For
                End If
            Next
        End If

        Return risultato
    End Function

    ''' <summary>
    ''' Same first-match search as the codice version, but compared on barcode; -1 means not found
    ''' or no array.
    ''' </summary>
    Private Function ricercaElementoMatriceFidelityByBarcode(ByRef matriceFidelity() As _Strutture.Fidelity, ByVal elementoDaCercare As String) As Integer
        Dim risultato As Integer = -1


        If Not (IsNothing(matriceFidelity)) Then
            For i = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).barcode = elementoDaCercare Then
                    risultato = i
                    Exit For
                End If
            Next
        End If

        Return risultato
    End Function

    ''' <summary>
    ''' Same first-match search, compared on barcode2D; -1 when absent or when the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceFidelityByBarcode2D(ByRef matriceFidelity() As _Strutture.Fidelity, ByVal elementoDaCercare As String) As Integer
        Dim risultato As Integer = -1


        If Not (IsNothing(matriceFidelity)) Then
            For i = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).barcode2D = elementoDaCercare Then
                    risultato = i
                    Exit For
                End If
            Next
        End If

        Return risultato
    End Function

    ''' <summary>
    ''' Same first-match search, compared on improntaBiometrica; -1 when absent or when the array is
    ''' Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceFidelityByImprontaBiometrica(ByRef matriceFidelity() As _Strutture.Fidelity, ByVal elementoDaCercare As String) As Integer
        Dim risultato As Integer = -1


        If Not (IsNothing(matriceFidelity)) Then
            For i = 0 To UBound(matriceFidelity)
                If matriceFidelity(i).improntaBiometrica = elementoDaCercare Then
                    risultato = i
                    Exit For
                End If
            Next
        End If

        Return risultato
    End Function

    ''' <summary>
    ''' Grows the array by one slot and keeps its contents; the new last slot is Nothing and the
    ''' caller fills it. A Nothing array becomes a one-element array. Example: 3 elements give
    ''' UBound 2, so numeroElementi is 3 and ReDim (3) yields 4 elements.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim numeroElementi As Integer = 0

        If Not (IsNothing(matriceStringhe)) Then
            numeroElementi = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(numeroElementi)

    End Sub

    ''' <summary>
    ''' Removes one entry by shifting later entries one place left and then shrinking the array by
    ''' one. An index outside 0..UBound is ignored, and removing the only element sets the array to
    ''' Nothing instead of leaving it empty. Example: removing index 0 from {"a","b","c"} shifts it
    ''' to {"b","c","c"}, and the ReDim then leaves {"b","c"}.
    ''' </summary>
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)
        If Not (IsNothing(matriceStringhe)) Then
            If indiceElemento > -1 And indiceElemento <= UBound(matriceStringhe) Then
                If UBound(matriceStringhe) > 0 Then
                    For i = indiceElemento To UBound(matriceStringhe) - 1
                        matriceStringhe(i) = matriceStringhe(i + 1)
                    Next
                    ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
                Else
                    matriceStringhe = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' First-match search over a string array, returning -1 when the array is Nothing or no element
    ''' equals the value.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim risultato As Integer = -1

        If Not (IsNothing(matriceStringhe)) Then
            For i = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    risultato = i
                    Exit For
                End If
            Next
        End If

        Return risultato
    End Function

    ''' <summary>
    ''' Keypad OK handler for the amount in _txtRicaricaFidelity. _modeCaricaTastierinoFidelity True
    ''' takes the load path (tipoOperazione 2) and False takes the unload path (tipoOperazione 5).
    ''' The amount box is reset to "0" only when no exception occurs, because a failed Decimal.Parse
    ''' jumps straight to the Catch.
    ''' </summary>
    Private Sub _ctrlTastierinoFidelity_tastoOkPressed() Handles _ctrlTastierinoFidelity.tastoOkPressed
        Try

            '------------------------------------------------------------------------------
            ' VALUTA SE LA FIDELITY E' GIA' ABBINATA O SE E' LA PRIMA FIDELITY 
            '------------------------------------------------------------------------------
            Dim AbbinamentoFidelity As Boolean
            ' A card needs linking when no array entry is being edited (-1) or when the edited
            ' entry has an empty codice. Only cards with a stored code are moved in the database.
            If _indexElementOnUpdate > -1 Then
                If _matriceZFidelity(_indexElementOnUpdate).codice = "" Then
                    AbbinamentoFidelity = True
                Else
                    AbbinamentoFidelity = False
                End If
            Else
                AbbinamentoFidelity = True
            End If

            '------------------------------------------------------------------------------
            ' COSTRUZIONE TIPOPARAMETRO PER NUOVO CLIENTE
            '------------------------------------------------------------------------------
            If AbbinamentoFidelity Then

                ' For a card not yet stored, no database call is made. The text box only previews
                ' the starting value: "10" shows as 10 when loading and as -10 when unloading.
                If _modeCaricaTastierinoFidelity Then
                    _txtImportoCorrenteFidelity.Text = _txtRicaricaFidelity.Text
                Else
                    _txtImportoCorrenteFidelity.Text = (-(Decimal.Parse(_txtRicaricaFidelity.Text))).ToString
                End If

                '------------------------------------------------------------------------------
                ' PER FIDELITY GIA ABBINATA
                '------------------------------------------------------------------------------
            Else

                '---------------
                ' CARICO
                '---------------
                If _modeCaricaTastierinoFidelity Then
                    ' Arguments after the amount: not in euro, operation type 2, empty receipt
                    ' code, mode off. The returned code is 0 on success; any other value,
                    ' including -1 when the call itself failed, takes the error branch.
                    Dim esitoOperazioneCaricoFidelity As Integer = movimentoFidelity(_matriceZFidelity(_indexElementOnUpdate).codice, Decimal.Parse(_txtRicaricaFidelity.Text), False, 2, "", False)
                    If (esitoOperazioneCaricoFidelity = 0) Then
                        ' _valoreDopoRicarica is set as a side effect of movimentoFidelity, so it
                        ' must be read after the call. Writing it to both the text box and the
                        ' array keeps the displayed balance and the stored card entry equal.
                        _txtImportoCorrenteFidelity.Text = _valoreDopoRicarica
                        _matriceZFidelity(_indexElementOnUpdate).valoreCorrente = _valoreDopoRicarica
                        Me.clearFidelityField()
                    Else
                        ' The nonzero outcome code is turned into a localized message; codes
                        ' without their own text get the generic one.
                        Msg.Err(Me.codificaErroreMovimentoFidelity(esitoOperazioneCaricoFidelity), True, 0)
                    End If

                    '---------------
                    ' SCARICO
                    '---------------
                Else
                    ' Same call as the load path except for operation type 5.
                    Dim esitoOperazioneScaricoFidelity As Integer = movimentoFidelity(_matriceZFidelity(_indexElementOnUpdate).codice, Decimal.Parse(_txtRicaricaFidelity.Text), False, 5, "", False)
                    If (esitoOperazioneScaricoFidelity = 0) Then
                        _txtImportoCorrenteFidelity.Text = _valoreDopoRicarica
                        _matriceZFidelity(_indexElementOnUpdate).valoreCorrente = _valoreDopoRicarica
                        Me.clearFidelityField()
                    Else
                        Msg.Err(Me.codificaErroreMovimentoFidelity(esitoOperazioneScaricoFidelity), True, 0)
                    End If

                End If
            End If

            ' INSERIMENTO RICARICA FIDELITY
            _txtRicaricaFidelity.Text = "0"


        Catch ex As Exception
            ' Any exception, including a parse failure of the typed amount, is reported here.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Function movimentoFidelity(ByVal codiceFidelity As String, ByVal variazione As Decimal, ByVal variazioneInEuro As Boolean,
                                      ByVal tipoOperazione As Integer, ByVal codiceScontrino As String, ByVal mode As Boolean) As Integer

        ' -1 is returned whenever the procedure does not run, an exception is caught, or @esito
        ' comes back NULL.
        Dim risultato As Integer = -1 ' imposto ERRORE in PRIMIS
        Dim cmd As SqlCommand = Nothing
        Dim esito As New SqlParameter
        Dim nuovoValoreCorrente As New SqlParameter
        Dim residuo As New SqlParameter
        Dim scattiBonus As New SqlParameter
        Try
            Try

                ' creo l'istanza della connessione
                If IsNothing(_conn) Then
                    ' The connection object is created on first use and then kept in the form
                    ' field, which the category dropdown handler also uses.
                    _conn = New SqlConnection
                End If

                '-------------------------------------
                ' verifico se la connessione è aperta
                '-------------------------------------
                _conn.ConnectionString = GestioneDB.CNS(0)
                ' The connection string is reassigned and the connection opened on every call, and
                ' each call ends with KillConn in Finally.
                _conn.Open()

                '-------------------------
                ' creo il comando
                '-------------------------
                cmd = _conn.CreateCommand

                With cmd
                    .CommandText = "SP_INSERT_MOVIMENTI_FIDELITY"
                    .CommandType = CommandType.StoredProcedure
                    ' The two three-character keys come from the upper-cased root and company
                    ' parameters; the company value is sent again below as @codAzienda with a
                    ' 16-character size.
                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@code", ParameterDirection.Input, codiceFidelity, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@variazione", ParameterDirection.Input, variazione, SqlDbType.Decimal, 0)
                    AddParameter(cmd, "@variazioneInEuro", ParameterDirection.Input, variazioneInEuro, SqlDbType.Bit, 0)
                    AddParameter(cmd, "@tipoOperazione", ParameterDirection.Input, tipoOperazione, SqlDbType.TinyInt, 0)
                    AddParameter(cmd, "@codScontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@mode", ParameterDirection.Input, mode, SqlDbType.Bit, 0)
                    AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)
                    ' The SqlParameter objects returned for the output parameters are kept so
                    ' their values can be read once ExecuteNonQuery has run.
                    esito = AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                    ' The balance and residual outputs are declared as Float with a Single seed;
                    ' the balance is converted to Decimal when it is read back.
                    nuovoValoreCorrente = AddParameter(cmd, "@nuovoValoreCorrente", ParameterDirection.Output, CType(0, Single), SqlDbType.Float, 0)
                    residuo = AddParameter(cmd, "@residuo", ParameterDirection.Output, CType(0, Single), SqlDbType.Float, 0)
                    scattiBonus = AddParameter(cmd, "@scattiBonus", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                    ' These two inputs are added straight to the collection instead of through
                    ' AddParameter, with fixed NChar sizes of 16 and 10.
                    .Parameters.Add("@utente", Data.SqlDbType.NChar, 16).Value = Operatore._codice
                    .Parameters.Add("@codPostazione", Data.SqlDbType.NChar, 10).Value = AppParameters.Postazione


                    .ExecuteNonQuery()

                    ' Gestione dellErrore
                    If Not (IsDBNull(esito.Value)) Then
                        ' A NULL outcome leaves the result at -1, so the caller treats it as a
                        ' failure.
                        risultato = CType(esito.Value, Integer)
                    End If

                    ' NUOVO VALORE CORRENTE
                    If Not (IsDBNull(nuovoValoreCorrente.Value)) Then
                        _valoreDopoRicarica = CType(nuovoValoreCorrente.Value, Decimal)
                    Else
                        _valoreDopoRicarica = 0
                    End If

                    ' VALORE BONUS MATURATI
                    If Not (IsDBNull(scattiBonus.Value)) Then
                        ' Only a positive bonus count produces a message. With esito 1 a fixed
                        ' single-bonus text is shown; otherwise the count is followed by a
                        ' localized suffix, so 3 bonuses show "3" plus that text.
                        If scattiBonus.Value > 0 Then
                            If esito.Value = 1 Then
                                Msg.Info("1 Bonus ottenuto!!!", True, 0)
                            Else
                                Msg.Info(scattiBonus.Value.ToString & Localizzazione._DG("00150607"), True, 0)
                            End If
                        End If
                    End If

                End With

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            End Try
        Finally


            ' Runs on success, on failure and after a caught exception alike, so the shared
            ' connection is always handed back.
            GestioneDB.KillConn(_conn)
            ' libero le risorse della connessione

        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Turns a movement outcome code into localized text. Codes 2, 5, 10, 20, 40, 50, 100, 110,
    ''' 120, 200 and 250 each have their own message; every other code, such as -1, keeps the
    ''' generic error text set first.
    ''' </summary>
    Private Function codificaErroreMovimentoFidelity(ByVal codiceErrore As Integer) As String
        Dim risultato As String = Localizzazione._DG("00150609") '"Mov. Fidelity - errore"

        Select Case codiceErrore
            Case 2
                risultato = Localizzazione._DG("00150610") '"Mov. Fidelity. Carica - ok!"
            Case 5
                risultato = Localizzazione._DG("00150611") '"Mov. Fidelity. Scarica - ok!"
            Case 10
                risultato = Localizzazione._DG("00150612") '"Mov. Fidelity. Carica Bonus da scontrino - ok!"
            Case 20
                risultato = Localizzazione._DG("00150613") '"Mov. Fidelity. Scarica Bonus da scontrino - ok!"
            Case 40
                risultato = Localizzazione._DG("00150614") '"Mov. Fidelity. Carica Bonus x Cliente - ok!"
            Case 50
                risultato = Localizzazione._DG("00150615") '"Mov. Fidelity. Scarica Bonus x Cliente - ok!"
            Case 100
                risultato = Localizzazione._DG("00150616") '"Mov. Fidelity. Carica ESAURITO x RAGGIUNTA SOGLIA! - ok!"
            Case 110
                risultato = Localizzazione._DG("00150617") '"Mov. Fidelity. Scarica ESAURITO x TERMINE CREDITO! - ok!"
            Case 120
                risultato = Localizzazione._DG("00150618") '"Mov. Fidelity. Scarica ESAURITO x USO CREDITO! - ok!"
            Case 200
                risultato = Localizzazione._DG("00150619") '"Mov. Fidelity. Movimentazione BLOCCATA! - ok!"
            Case 250
                risultato = Localizzazione._DG("00150620") '"Mov. Fidelity. Bloccata per prodotto non abilitato"
        End Select

        Return risultato
    End Function


#End Region

    ''' <summary>
    ''' Clicking this button sets the flag to False, so the next keypad OK takes the unload path
    ''' (type 5, or a negated preview). Clicking it then hides it and shows the other button, so
    ''' exactly one of the two is visible.
    ''' </summary>
    Private Sub _bnCarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCarica.Click
        _modeCaricaTastierinoFidelity = False

        ' cambio la visibilità dei due bottoni Carica e Scarica
        _bnCarica.Visible = False
        _bnScarica.Visible = True
    End Sub

    ''' <summary>
    ''' The mirror of the other button: it sets the flag to True, so the next OK loads (type 2), and
    ''' it swaps which button is visible.
    ''' </summary>
    Private Sub _bnScarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnScarica.Click
        _modeCaricaTastierinoFidelity = True

        ' cambio la visibilità dei due bottoni Carica e Scarica
        _bnCarica.Visible = True
        _bnScarica.Visible = False
    End Sub

    ''' <summary>
    ''' The check compares the button's displayed caption with a localized string, so it depends on
    ''' the current translation of that key.
    ''' </summary>
    Private Sub _bnStampaFidelity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaFidelity.Click
        ' solo se il btn non si chiama consegna merce esegui questo codice
        If Not (_bnInserisce.Text = Localizzazione._DG("00150621")) Then
            stampaCard()
        End If
    End Sub


#Region " Procedure/Funzioni "
    ''' <summary>
    ''' Opens the fidelity-card report for a single card with type 0. Both the source and the target
    ''' customer are set to the current denomination. A wait cursor is shown while the report opens,
    ''' and the default cursor comes back once it is visible. Errors are reported instead of thrown.
    ''' </summary>
    Private Sub stampaCard()
        Try

            ' dichiaro l'istanza della form del report
            Dim RV As New ReportViewer(_Enumerazioni.Report.STAMPAFIDELITYCARDS)

            ' la carta parte
            RV.stampaFidelityDalCliente = _txtDenominazione.Text

            ' la carta viene stampata all'anagrafica
            RV.stampaFidelityAlCliente = _txtDenominazione.Text

            ' viene stampata una sola carta
            RV.stampaFidelityNumero = 1

            ' non sono previsti diversi tipo di form da stampare
            RV.stampaFidelityTipologia = 0

            ' imposto il cursore in modalita timer
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' memorizzo il percorso della cartella corrente
            Dim originalPath As String = IO.Directory.GetCurrentDirectory()

            ' apro il report
            RV.Visible = True

            ' riporto la cartella al percorso originale, previene eventuali errori 
            IO.Directory.SetCurrentDirectory(originalPath)

            ' ripristino il cursore
            Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region



    ''' <summary>
    ''' Resets every scalar-plus fidelity card for the current root and company through
    ''' SP_FIDELITY_RESET_SCALARIPLUS, but only after the operator confirms.
    ''' </summary>
    Private Sub _btnAzzeraFidelity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAzzeraFidelity.Click
        If Msg.Question("Resettare tutte le fidelity di tipo SCALARE PLUS?", True, 0) Then

            ' This local variable hides the form's _conn field, so this handler opens and disposes
            ' its own connection without touching the one shared by movimentoFidelity and the
            ' dropdown.
            Dim _conn As New SqlConnection

            Try

                ' apro la connessione
                _conn.ConnectionString = GestioneDB.CNS(0)
                _conn.Open()

                '-------------------------------------
                ' definisco i parametri della S.P.
                '-------------------------------------
                Dim params(1) As SqlParameter
                ' params(1) declares two slots (indexes 0 and 1), one for each key.
                params(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                params(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                ' No existing transaction is passed (Nothing), so the procedure is run with only
                ' the open connection.
                GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_FIDELITY_RESET_SCALARIPLUS", params, 0)

                '-------------------------------------
                ' 8. aggiorno la form principale
                '-------------------------------------
                If Not IsNothing(_codCliente) AndAlso _codCliente.Trim <> "" Then
                    ' The reload step runs only when _codCliente is neither Nothing nor blank
                    ' after trimming; it assigns _artCliente back to the Cliente property.
                    Cliente = _artCliente
                End If

            Catch ex As Exception
                '-------------------------------------
                ' 10. TRAPPOLA PER GLI ERRORI
                '-------------------------------------
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            Finally
                '-------------------------------------
                ' 11. liberare le risorse utilizzate
                '-------------------------------------
                GestioneDB.KillConn(_conn)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Writes one excluded category for the given customer through
    ''' SP_INSERT_CATEGORIE_ESCLUSE_FOR_FIDELITY. The category travels as NVarChar up to 200
    ''' characters and the customer code as NChar 16. Errors are shown, not rethrown, so a failure
    ''' does not stop the caller.
    ''' </summary>
    Private Sub Categorie_escluse_Fidelity(ByVal codiceCliente As String, ByVal categoria As String)
        Dim _conn As New SqlConnection
        Try
            '-------------------------------------
            ' apro la connessione
            '-------------------------------------
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            '-------------------------------------
            ' definisco i parametri della S.P.
            '-------------------------------------
            Dim params(1) As SqlParameter
            ' Both values go through GestioneDB.GetPar__IN as input parameters.
            params(0) = GestioneDB.GetPar__IN("@codeCliente", codiceCliente, SqlDbType.NChar, 16)
            params(1) = GestioneDB.GetPar__IN("@categoria", categoria, SqlDbType.NVarChar, 200)

            '-------------------------------------
            ' eseguo la S.P.
            '-------------------------------------
            GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_INSERT_CATEGORIE_ESCLUSE_FOR_FIDELITY", params, 0)
        Catch ex As Exception
            '-------------------------------------
            ' 10. TRAPPOLA PER GLI ERRORI
            '-------------------------------------
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The local connection is handed to KillConn on every path, even after an error.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the current customer's excluded categories into the "Lista" table of
    ''' _ds_CategorieEscluse, binds it to the grid and reformats the grid. The table is created here
    ''' if it is missing; the combo and double-click handlers rely on it existing.
    ''' </summary>
    Private Sub selectCategorieEscluseForFidelity()

        Dim _conn As New SqlConnection

        Dim cmd As SqlCommand = Nothing
        Try

            ' apro la connessione
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            '-------------------------------------
            ' definisco il comando
            '-------------------------------------
            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_CATEGORIE_ESCLUSE_FOR_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                ' parametri della stored

                ' svuoto i parametri esistenti
                .Parameters.Clear()

                ' The only key is the form's _codCliente, sent as NChar 16.
                AddParameter(cmd, "@codeCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)

            End With

            '-------------------------------------
            ' ripulisco la tabella Lista
            '-------------------------------------
            If _ds_CategorieEscluse.Tables.Contains("Lista") Then
                ' Rows are cleared before the fill so that reloading replaces the list instead of
                ' appending the same categories again.
                _ds_CategorieEscluse.Tables("Lista").Rows.Clear()
            End If

            Dim SqlDataAdapter1 As New SqlDataAdapter(cmd) ' passo il Command all'adapter          

            If Not _ds_CategorieEscluse.Tables.Contains("Lista") Then
                _ds_CategorieEscluse.Tables.Add(New DataTable("Lista"))
            End If

            ' Fill opens no second connection, because the adapter's command already uses the open
            ' local connection; it adds rows to the existing "Lista" table.
            SqlDataAdapter1.Fill(_ds_CategorieEscluse, "Lista")

            _dgv_categorieEscluse.DataSource = _ds_CategorieEscluse.Tables("Lista")

            ' Formatting runs after binding because it removes whatever columns the binding
            ' generated and adds the single denominazione column.
            formattaGriglia()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The connection is handed to KillConn on both the success and the error path.
            GestioneDB.KillConn(_conn)   ' devo sempre liberare la risorsa per evitare problemi!!!! 11/03/2008
        End Try
    End Sub

    ''' <summary>
    ''' Refills the category combo from SP_SELECT_CATEGORIE_FOR_FIDELITY every time the list drops
    ''' down, so it reflects the current customer. When _codCliente is Nothing the combo is just
    ''' emptied and no query runs. The command uses the shared _conn field.
    ''' </summary>
    Private Sub _cmb_categorie_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_categorie.DropDown
        Dim cmd As SqlCommand = Nothing

        Try

            ' dichiaro una connessione
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            ' apro la conessione
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            ' creare il comando
            cmd = _conn.CreateCommand

            With cmd
                If Not IsNothing(_codCliente) Then


                    .Parameters.Clear()
                    .CommandText = "SP_SELECT_CATEGORIE_FOR_FIDELITY"
                    .CommandType = CommandType.StoredProcedure

                    ' aggiungiamo il parametro della stored
                    AddParameter(cmd, "@codeCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)

                    ' Only the first column of each returned row is used.
                    Dim dr As SqlDataReader = .ExecuteReader ' assegno al DataReader il risultato della query

                    ' Items are cleared only after the reader has opened, so if an error occurs
                    ' earlier the previous items stay in the combo.
                    _cmb_categorie.Items.Clear()

                    With dr

                        While (.Read())
                            ' carico la combo se è stato trovato almeno un oggetto...
                            ' altrimenti lascio la combo come è stata precedentemente inserita o creata
                            If Not IsNothing(Trim(dr(0))) Then
                                ' Values are trimmed, so padded fixed-length text appears without
                                ' trailing blanks.
                                _cmb_categorie.Items.Add(Trim(dr(0)))
                            End If
                        End While
                        .Close()
                    End With
                Else
                    _cmb_categorie.Items.Clear()
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The shared connection is handed to KillConn whether or not the query ran.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the double-clicked row from the in-memory "Lista" table. Clicks on headers or empty
    ''' space give hit type other than Cell and are ignored. Nothing here writes to the database.
    ''' </summary>
    Private Sub _dgv_categorieEscluse_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_categorieEscluse.MouseDoubleClick
        Dim piRowIndex As Integer = -1
        Dim ht As DataGridView.HitTestInfo = _dgv_categorieEscluse.HitTest(e.X, e.Y)
        Try
            If ht.Type = DataGridViewHitTestType.Cell Then
                ' The grid row's Index equals ht.RowIndex, and it is used directly as the position
                ' in the table's Rows collection.
                piRowIndex = _dgv_categorieEscluse.Rows(ht.RowIndex).Index
            End If
            If piRowIndex > -1 Then
                _ds_CategorieEscluse.Tables("Lista").Rows.RemoveAt(piRowIndex)
                ' The DataSource is set again to the same table after the removal.
                _dgv_categorieEscluse.DataSource = _ds_CategorieEscluse.Tables("Lista")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the selected category as a new "Lista" row, with the combo text in column 0. No
    ''' duplicate check is made, so choosing the same category twice adds two rows. If "Lista" does
    ''' not exist yet, NewRow raises an error that is reported here.
    ''' </summary>
    Private Sub _cmb_categorie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmb_categorie.SelectedIndexChanged
        Try
            Dim Riga As Data.DataRow
            Riga = _ds_CategorieEscluse.Tables("Lista").NewRow
            Riga(0) = _cmb_categorie.Text
            _ds_CategorieEscluse.Tables("Lista").Rows.Add(Riga)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the grid's columns with one read-only text column bound to the "denominazione"
    ''' field. The column is 250 pixels wide and left-aligned, and the rows have no header cells and
    ''' a dark grey background.
    ''' </summary>
    Private Sub formattaGriglia()

        Try
            '-------------------------------------
            ' formatto la griglia
            '-------------------------------------
            With _dgv_categorieEscluse
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .RowHeadersVisible = False
            End With
            Dim colonnaTxtImg As New DataGridViewTextBoxColumn

            With colonnaTxtImg
                .HeaderText = "denominazione"
                ' DataPropertyName ties this column to the "denominazione" field of the bound
                ' table; a field with another name would not appear in it.
                .DataPropertyName = "denominazione"
                .Name = "denominazione"
                .Width = 250

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft '(TxtAllineamentoIntestazioniCelleCassa)
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft '(TxtAllineamentoCelleCassa)
                .CellTemplate.Style.Format = "" '(TxtFormatoCelleCassa)
                .ReadOnly = True
            End With
            _dgv_categorieEscluse.Columns.Add(colonnaTxtImg)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_DELETE_CATEGORIE_ESCLUSE_FOR_FIDELITY with the current _codCliente as the only key.
    ''' It uses a local connection and reports errors instead of throwing them.
    ''' </summary>
    Private Sub deleteCategorieForFidelity()
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing

        Try
            ' apro la connessione
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            '-------------------------------------
            ' definisco il comando
            '-------------------------------------
            cmd = _conn.CreateCommand

            With cmd
                .CommandText = "SP_DELETE_CATEGORIE_ESCLUSE_FOR_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                ' parametri della stored

                ' svuoto i parametri esistenti
                .Parameters.Clear()

                ' aggiungo i parametri in input
                AddParameter(cmd, "@codeCliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)

                ' eseguo la stored
                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The local connection is handed to KillConn on both the success and the error path.
            GestioneDB.KillConn(_conn)   ' devo sempre liberare la risorsa per evitare problemi!!!! 11/03/2008
        End Try

    End Sub

    Private Sub _tabClienti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tabClienti.SelectedIndexChanged

        ' In the Standard edition, the tab at index 2 cannot be opened: a localized three-line
        ' notice is shown and the selection goes back to tab 0. Changing to tab 0 raises this
        ' event again, but index 0 does not match, so it does not loop.
        If Guardian._Versione = Guardian.Versioni.Standard And _tabClienti.SelectedIndex = 2 Then
            Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & _
                                       Localizzazione._DG("88880604"), True, 0)
            _tabClienti.SelectedIndex = 0
        End If
    End Sub

    Private Sub _bnAggiungiSeparatore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAggiungiSeparatore.Click
        Try
            ' The separator is placed on its own line between line breaks, after the existing note
            ' text.
            _txtNoteSensibili.Text &= vbCrLf & "-------------------------------------------------------------------------" & vbCrLf
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnAggiungiData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAggiungiData.Click
        Try
            ' Appends the current local time as day/month/year followed by 24-hour hours and
            ' minutes, on its own line.
            _txtNoteSensibili.Text &= vbCrLf & Format(Now, "dd/MM/yyyy HH:mm") & vbCrLf
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnOperatore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnOperatore.Click
        Try
            ' Appends the logged operator's name on its own line.
            _txtNoteSensibili.Text &= vbCrLf & Operatore._nome & vbCrLf
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnCancellaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCancellaTutto.Click
        Try
            ' The notes are emptied only when the operator answers yes to the localized question.
            If Msg.Question(Localizzazione._DG("00150623"), True, 0) Then _txtNoteSensibili.Text = String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
