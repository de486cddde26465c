' Handles the rows of the current account (conto) in the receipt grid: adding a row to the local
' receipt table and colouring the grid, decoding the packed article description, and removing one
' row or the whole account. A description packs the base article in its first segment and one
' segment per variant after each "§". AddRigaDTScontrino turns it into the displayed text, the
' uscita number and the colours. The remote deletion entry points share one order: permission and
' range checks, fidelity removal, optional tracing of the cancelled products, deletion on the
' database, and then a reload or reset of the account and a restart of the subtotal display timer.
Imports Retail.Libreria_DB.GestioneDB
Imports Retail.Libreria_Art.GestioneArticoli
Imports Retail.OLD_FUNCTION
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Drawing.Drawing2D

Partial Public Class A012_Scontrino
    Inherits UserControl

    'RIGA ARTICOLO INSERITA ORA
    Private Sub AddRigaDTScontrino(ByVal riga As NUOVOProdottoScontrino, ByVal richiediQuantita As Boolean, ByVal statoComanda As Byte)
        ' Fills a new _tbScontrino row from the product, adds it, then recolours every row in
        ' _gridDataNEW. Any exception, such as a Confezione text that Boolean.Parse rejects, is
        ' reported through Msg.Err and is not rethrown. If it happens before Rows.Add, the row is
        ' not added.
        Try
            Dim r As DataRow = _tbScontrino.NewRow
            r("CODARTICOLO") = riga.Codice                  'Codice articolo
            r("GIACENZA") = riga.Giacenza                   'Giacenza articolo
            ' The uscita is the leading digit of the packed description. It is 1 when the
            ' description is empty or does not start with a digit.
            Dim Uscita As String = CInt(GetUscitaFromDescrizione(riga.Descrizione))
            r("USCITA") = Uscita                            'Uscita Articolo
            r("DESCRIZIONE") = riga.Descrizione             'Descrizione articolo
            ' DESCRIZIONE keeps the packed text. DESCRIZIONE2 gets the readable form with one
            ' indented line per variant.
            r("DESCRIZIONE2") = GetDescrizioneVisualizzata(riga.Descrizione)
            r("CONFEZIONE") = Boolean.Parse(riga.Confezione)            'codice se articolo è in offerta o meno
            r("QUANTITA") = Double.Parse(riga.Quantita).ToString     'Quantita
            ' EURO and VAR are stored as formatted text, with four decimals when price precision
            ' is active and two otherwise.
            If _VG_PRECISIONEPREZZI_Attivo = True Then
                r("EURO") = Format(riga.Euro, "0.0000")         'Prezzo Unitario
                r("VAR") = Format(riga.Var, "0.0000")           'Prezzo Vario - decimale
            Else
                r("EURO") = Format(riga.Euro, "0.00")         'Prezzo Unitario
                r("VAR") = Format(riga.Var, "0.00")           'Prezzo Vario - decimale
            End If

            r("ISRALRETOR") = riga.IsRalretor                 'informatica /divesita
            r("IDRIGA") = riga.IDRiga
            r("CODLISTINO") = riga.CodiceListino            'codice listino

            ' The row total uses the rounding helper that matches the precision of the price
            ' format. For example, quantity 3 times 1.50 gives 4.50 in RIGO.
            If _VG_PRECISIONEPREZZI_Attivo = True Then
                r("RIGO") = stdRND4(riga.Quantita * riga.Euro)      'totale per riga
            Else
                r("RIGO") = stdRND(riga.Quantita * riga.Euro)      'totale per riga
            End If

            r("RICHIEDIQUANTITA") = richiediQuantita
            r("STATOCOMANDA") = statoComanda
            ' Only the column that matches the uscita gets its digit, and the other three stay
            ' empty. For uscita 3, U3 = "3" and U1, U2 and U4 are "". The colouring loop uses
            ' those empty cells to blank the columns out.
            r("U1") = IIf(Uscita = 1, "1", "")
            r("U2") = IIf(Uscita = 2, "2", "")
            r("U3") = IIf(Uscita = 3, "3", "")
            r("U4") = IIf(Uscita = 4, "4", "")

            _tbScontrino.Rows.Add(r)

            '###################################################################################################
            '#################################### COLORAZIONI CONTO ############################################
            '###################################################################################################
            _gridDataNEW.Columns(0).Visible = False

            ' Column 0 and STATOCOMANDA carry data only and are never shown. STATOCOMANDA sets the
            ' row background below.
            _gridDataNEW.Columns("STATOCOMANDA").Visible = False

            ' The per-uscita columns U1 to U4 and the single U column replace each other according
            ' to _viewUscite. When the setting hides uscite, all five columns are hidden.
            If _VG_SCONTRINO_NASCONDI_USCITA = True Then
                _gridDataNEW.Columns("U").Visible = False
                _gridDataNEW.Columns("U1").Visible = False
                _gridDataNEW.Columns("U2").Visible = False
                _gridDataNEW.Columns("U3").Visible = False
                _gridDataNEW.Columns("U4").Visible = False
            Else

                _gridDataNEW.Columns("U").Visible = (Not _viewUscite)
                _gridDataNEW.Columns("U1").Visible = _viewUscite
                _gridDataNEW.Columns("U2").Visible = _viewUscite
                _gridDataNEW.Columns("U3").Visible = _viewUscite
                _gridDataNEW.Columns("U4").Visible = _viewUscite

            End If

            ' Every grid row is recoloured, not only the new one. Each row's colours come from its
            ' own U and STATOCOMANDA cell values.
            For Each rigaGrid As DataGridViewRow In _gridDataNEW.Rows
                Dim ForeColorUscita As Color = GetForeColorByUscita(CInt(rigaGrid.Cells("U").Value))
                Dim BackColorUscita As Color = GetBackColorByUscita(CInt(rigaGrid.Cells("U").Value))
                Dim BackColorStatoComanda As Color = GetBackColorByStatoComanda(CInt(rigaGrid.Cells("STATOCOMANDA").Value))

                For Each cella As DataGridViewCell In rigaGrid.Cells
                    Select Case cella.ColumnIndex
                        ' Column 2 is painted with the uscita colours, including the selection
                        ' colours, so it keeps them while the row is selected.
                        Case 2
                            cella.Style.ForeColor = ForeColorUscita
                            cella.Style.BackColor = BackColorUscita
                            cella.Style.SelectionForeColor = ForeColorUscita
                            cella.Style.SelectionBackColor = BackColorUscita
                        Case 3, 4, 5, 6
                            ' An empty U1 to U4 cell is painted white on white so it looks blank.
                            ' A filled one takes the uscita colours.
                            If cella.Value = "" Then
                                cella.Style.BackColor = Color.White
                                cella.Style.ForeColor = Color.White
                                cella.Style.SelectionBackColor = Color.White
                                cella.Style.SelectionForeColor = Color.White
                            Else
                                cella.Style.BackColor = BackColorUscita
                                cella.Style.ForeColor = ForeColorUscita
                                cella.Style.SelectionBackColor = BackColorUscita
                                cella.Style.SelectionForeColor = ForeColorUscita
                            End If
                        Case Else
                            ' All other columns take only the background colour of the comanda
                            ' state, and their text colour is left unchanged.
                            cella.Style.BackColor = BackColorStatoComanda
                    End Select
                Next

            Next
            '###################################################################################################
            '#################################### COLORAZIONI CONTO ############################################
            '###################################################################################################

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Text colour that stays readable on the background from GetBackColorByUscita: black on lime
    ''' (1) and yellow (4), white on red (2) and blue (3). Any other value stays black.
    ''' </summary>
    Private Function GetForeColorByUscita(ByVal uscita As Integer) As Color
        Dim ret As Color = Color.Black
        Try
            Select Case uscita
                Case 1
                    ret = Color.Black
                Case 2
                    ret = Color.White
                Case 3
                    ret = Color.White
                Case 4
                    ret = Color.Black
                Case Else

            End Select
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Background colour for each uscita from 1 to 4. Any other value, including 0, stays white.
    ''' </summary>
    Private Function GetBackColorByUscita(ByVal uscita As Integer) As Color
        Dim ret As Color = Color.White
        Try
            Select Case uscita
                Case 1
                    ret = Color.Lime
                Case 2
                    ret = Color.Red
                Case 3
                    ret = Color.Blue
                Case 4
                    ret = Color.Yellow
                Case Else
            End Select
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' State 0, or any value not handled, gives white. State 1 gives a light yellow and state 2 a
    ''' light green.
    ''' </summary>
    Private Function GetBackColorByStatoComanda(ByVal statoComanda As Integer) As Color
        Dim ret As Color = Color.White
        Try
            Select Case statoComanda
                Case 0      'senza comanda
                    ret = Color.White
                Case 1      'comanda intermedia
                    ret = Color.FromArgb(255, 255, 255, 100)    'giallo chiaro
                Case 2      'comanda completa
                    ret = Color.FromArgb(255, 100, 255, 100)    'verde chiaro
                Case Else
                    ret = Color.White
            End Select
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Only the first character is read, so uscita can only be 0 to 9. A description starting with
    ''' "2" gives 2, and "A..." or "" gives 1.
    ''' </summary>
    Private Function GetUscitaFromDescrizione(ByVal descrizione As String) As Integer

        Dim ret As Integer = 1
        Try
            If Len(descrizione) > 0 Then
                If IsNumeric(Mid(descrizione, 1, 1)) Then
                    ret = CInt(Mid(descrizione, 1, 1))
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Builds the display text from the packed description. The base article text starts at
    ''' character 22 of the first segment. Each later segment holds a 16-character variant code, a
    ''' sign character at position 17, a repeat digit at 18, three digits of euros at 19 to 21 and
    ''' two digits of cents at 22 and 23. With onlyFirst set, only the base text is returned.
    ''' </summary>
    Private Function GetDescrizioneVisualizzata(ByVal descrizioneCodificata As String, Optional ByVal onlyFirst As Boolean = False) As String

        Dim descrizioneVisualizzata As String = ""
        Try
            ' A description with no "§" gives a single segment, so the result is just the base
            ' text with no variant lines.
            Dim val() As String = descrizioneCodificata.Split("§"c)

            If Not IsNothing(val) Then
                If onlyFirst = True Then
                    ' Mid returns an empty string when the first segment is shorter than 22
                    ' characters, so the base text is then empty.
                    descrizioneVisualizzata = Mid(val(0), 22)
                Else
                    For i As Integer = 0 To UBound(val)
                        If i = 0 Then
                            'se è la prima riga allora devo visualizzare la descrizione senza la parte della variante
                            descrizioneVisualizzata = Mid(val(0), 22)
                        Else
                            'se sono alle varianti, devo per ogni riga estrapolarmi la descrizione della variante
                            'se ho solo 1 elemento significa che è la descrizione normale, senza varianti, quindi anche se capito su questo caso non c'è errore
                            Dim denominazioneVariante As String = GetDenominazioneVariante(Mid(val(i), 1, 16))
                            ' The repeat digit is also the sign count. "+2" shows the name with
                            ' "++" in front, and "-1" shows it with "-".
                            Dim segno As Integer = CInt(Mid(val(i), 18, 1))
                            If Mid(val(i), 17, 1) = "-" Then
                                segno = -segno
                            End If
                            ' For example, euros "002" and cents "50" give 2.50. With sign "-1"
                            ' the price becomes -2.50 and is shown as " (-2.50 €)". A text that is
                            ' not a number in these positions throws, and only the text built so
                            ' far is returned.
                            Dim prezzo As Decimal = CDbl(Mid(val(i), 19, 3)) + (CDec(Mid(val(i), 22, 2)) / 100)
                            If segno < 0 Then prezzo = -prezzo
                            ' The name comes from a database lookup for each variant. A variant
                            ' whose code has no name gives "" and adds no line.
                            If denominazioneVariante <> "" Then 'devo visualizzarla solo se esiste
                                If segno > 0 Then   'se il segno è positivo devo aggiungercelo con "+"
                                    ' A price of zero leaves out the parenthesised amount, and
                                    ' only the signs and the name are shown.
                                    Dim prezzotxt As String = IIf(prezzo <> 0, " (+" & Format(prezzo, "0.00") & " €)", "")
                                    descrizioneVisualizzata &= vbNewLine & "      " & New String("+"c, segno) & " " & denominazioneVariante & prezzotxt
                                ElseIf segno = 0 Then   'è 0, non c'è nessun segno da mettere
                                    descrizioneVisualizzata &= vbNewLine & "      " & denominazioneVariante
                                Else    'è negativo, me l'ha messo già il CDbl() o comunque lo inserisco qui come - a mano
                                    Dim prezzotxt As String = IIf(prezzo <> 0, " (" & Format(prezzo, "0.00") & " €)", "")
                                    descrizioneVisualizzata &= vbNewLine & "      " & New String("-"c, -segno) & " " & denominazioneVariante & prezzotxt
                                End If
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return descrizioneVisualizzata
    End Function

    ''' <summary>
    ''' Returns only the base article text, from character 22 of the first segment, and does no
    ''' database lookups. It gives the same result as GetDescrizioneVisualizzata with onlyFirst set.
    ''' </summary>
    Private Function GetDescrizioneSemplice(ByVal descrizioneCodificata As String) As String

        Dim descrizioneVisualizzata As String = ""
        Try
            Dim val() As String = descrizioneCodificata.Split("§"c)

            If Not IsNothing(val) Then
                descrizioneVisualizzata = Mid(val(0), 22)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return descrizioneVisualizzata
    End Function

    ''' <summary>
    ''' Looks up the name of a variant through a stored procedure with an output parameter. It opens
    ''' and closes its own connection on every call, so a description with N variants costs N round
    ''' trips.
    ''' </summary>
    Private Function GetDenominazioneVariante(ByVal codiceVariante As String) As String
        Dim cn As New SqlClient.SqlConnection
        Dim ret As String = ""
#Region "Rimozione Articolo"
        Try
#Region "Delete On Db"
            'apro la connessione
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            'preparo i parametri
#Region "Parametri"
            Dim par(1) As SqlParameter
            par(0) = GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            par(1) = GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 200)


#End Region

            ' The value comes back in the output parameter @denominazione, of up to 200
            ' characters. A null result leaves the return value at "".
            EseguiSPInTransazione(cn, Nothing, "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", par, 0)

            If Not IsDBNull(par(1).Value) Then
                ret = par(1).Value
            End If

#End Region

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on both success and failure, so the connection is released even when the
            ' procedure fails. Any error has already been shown and "" is returned.
            GestioneDB.KillConn(cn)
        End Try
#End Region
        Return ret
    End Function

    ''' <summary>
    ''' Adds up the signed prices of all variant segments, and the base segment is skipped. It uses
    ''' the same field positions as GetDescrizioneVisualizzata. For example, "+1" with 001 and 00
    ''' plus "-1" with 000 and 50 gives 1.00 - 0.50 = 0.50. A segment that cannot be parsed stops
    ''' the sum, and the partial total is returned.
    ''' </summary>
    Private Function GetPrezzoTotaleVariantiByDescrizione(ByVal descrizione As String) As Decimal
        Dim ret As Decimal = 0

        Try

            Dim val() As String = descrizione.Split("§"c)

            If Not IsNothing(val) Then
                For i As Integer = 0 To UBound(val)
                    If i > 0 Then   'chiaramente da 1 in poi mi prendo le varianti e ci calcolo il prezzo
                        Dim segno As Integer = CInt(Mid(val(i), 18, 1))
                        If Mid(val(i), 17, 1) = "-" Then
                            segno = -segno
                        End If
                        Dim prezzo As Decimal = CDbl(Mid(val(i), 19, 3)) + (CDec(Mid(val(i), 22, 2)) / 100)
                        If segno < 0 Then prezzo = -prezzo
                        ret += prezzo
                    End If
                Next
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Selects a row after the grid is refilled, and does nothing when the grid has no rows.
    ''' </summary>
    Private Sub FirstRowSelected()
        Try
            With _gridDataNEW
                If .RowCount > 0 Then
                    ' _FRSinibition must be below RowCount. Otherwise the error is reported and
                    ' nothing is selected.
                    ' Mono leaves no current cell after binding (.NET makes the first row current)
                    If .CurrentCell Is Nothing Then .CurrentCell = .Rows(_FRSinibition).Cells(0)
                    ' Cells(7) must be a visible cell, because selecting a hidden cell is not
                    ' possible.
                    .Rows(_FRSinibition).Cells(7).Selected = True 'prendo la 7 perchè è la 1 colonna visibile cliccabile (l'utente)
                    .Rows(_FRSinibition).Selected = True 'seleziono la riga.. ma ste 2 istruzioni devono essere fatte in ordine.. anche per il BindingSource!
                End If
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#Region "CANCELLA RIGA INSCONTRINO - REMOTO"
    'cancella una riga dallo scontrino CON CONTEMPORANEA STAMPA DEL TICKET DI ANNULLAMENTO
    Public Sub CTRLREMOTO_CancellaRiga()
        ' Deletes the selected row. It checks permissions, comanda state, protected product kinds
        ' and the protected category. It prints the cancellation when the row was already sent,
        ' optionally traces it, deletes it on the database and then reloads the account from the
        ' database.
        Try

            'se l'operatore non ha il permesso, esco fuori
            If Operatore._permessi.SCONTRINO_ELIMINARIGACONTO = False Then Exit Sub

            'Funzione per eliminare ,se selezionato, il record associato nella tabella Fidelity.
            'La select della "rimuoviFidelity" è fatta in base all'Idconto selezionato(idCA)
            rimuoviFidelity()

            'cancello la riga
            Dim contoRiga As Integer
            ' With an empty grid there is nothing to delete, so focus is restored and the method
            ' exits.
            If _gridDataNEW.Rows.Count = 0 Then
                REFOCUS(Nothing, Nothing)
                Exit Sub
            End If

            ' The last row is about to go, so the article count textbox is cleared.
            If _gridDataNEW.Rows.Count = 1 Then
                _txtArticoliNumber.Text = ""
            End If

            ' The grid row index is used directly as an index into _tbScontrino, so this relies on
            ' the grid showing the table rows in the same order.
            contoRiga = _gridDataNEW.CurrentRow.Index

            Dim currentArticolo As String = _tbScontrino.Rows(contoRiga).Item("CODARTICOLO")        'codice articolo
            Dim currentStatoComanda As Integer = CInt(_tbScontrino.Rows(contoRiga).Item("STATOCOMANDA"))
            Dim IDRiga As Long = _tbScontrino.Rows(contoRiga).Item("IDRIGA")

            ' Rows whose comanda was already sent (state 1 or 2) can only be deleted by operators
            ' who hold SCONTRINO_ELIMINA_DOPO_COMANDA.
            If Not Operatore._permessi.SCONTRINO_ELIMINA_DOPO_COMANDA AndAlso currentStatoComanda > 0 Then Exit Sub

            ' Rows that SELRILIA_IS_PRODOTTO_SPIAGGIA or EXCELSIOR_IS_PRODOTTO_HOTEL accept are
            ' never deleted from this path.
            If SELRILIA_IS_PRODOTTO_SPIAGGIA(currentArticolo) Then
                Exit Sub
            End If

            If EXCELSIOR_IS_PRODOTTO_HOTEL(currentArticolo) Then
                Exit Sub
            End If

            If _VG_SCONTRINO_RESTTICKET_Attiva Then
                'controlla se l'ho cancellata dallo scontrino e contemporaneamente devo riportare il restticket a 0
                Dim prezzoRestTicket As Decimal = 0
                ' When the deleted row is the article returned by GetIDArticoloRestRestTicket, the
                ' account's RestTicket amount is set back to 0.
                Dim IDArticoloRestticket As Long = GetIDArticoloRestRestTicket(prezzoRestTicket)
                If IDArticoloRestticket = IDRiga Then
                    _matriceConti(_idCA).RestTicket = 0
                End If
            End If

            'GESTIONE STAMPA ANNULLAMENTI
            Dim currentQuantita As Decimal = 0
            Dim currentLstCode As String = ""
            Dim currentDesc As String = ""
            Dim currentSala As Long = -1
            ' Reads the quantity already sent on comanda, the category code, the description and
            ' the sala for this row through the ByRef arguments. The quantity stays 0 when nothing
            ' was sent.
            GetQuantitaComanda_byRiga(IDRiga, currentQuantita, currentLstCode, currentDesc, currentSala)
            'controllo che l'articolo selezionato non sia uno di quelli che la cui cancellazione è protetta da permessi e da stampa
            If currentLstCode.Trim = _VG_SCONTRINO_CodiceCategoriaProtetta.Trim Then Exit Sub
            'GESTIONE STAMPA ANNULLAMENTI
            If currentQuantita > 0 Then
                ' A cancellation ticket is printed only for a quantity that was already sent, so
                ' deleting a row that was never sent prints nothing.
                STAMPA_MSG_PRODOTTO_ELIMINATO(GetDescrizioneVisualizzata(currentDesc), currentLstCode, currentQuantita, currentSala, Operatore._nome)
            End If

            ' Tracing runs before the delete, while the row still exists in the database.
            If _VG_SCONTRINO_tracciaProdottiAnnullati Then WriteInScontriniOperatori(IDRiga, False)

            ' DelRecordInScontrino reports its errors instead of throwing them, so the reload
            ' below runs even if the delete failed.
            DelRecordInScontrino(IDRiga)

            ' The grid is rebuilt from the database rather than by removing the row from the local
            ' table.
            FillConto(_idCA, False)

            ' Turning the timer off and on again restarts its interval, so the subtotal display
            ' refreshes one full interval after this change.
            _timerSubtotaleDisplay.Enabled = False
            _timerSubtotaleDisplay.Enabled = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Records the cancelled products for this account, operator and station through a stored
    ''' procedure. Callers pass a single row id with allRows False, or 0 with allRows True for the
    ''' whole account.
    ''' </summary>
    Private Sub WriteInScontriniOperatori(ByVal articoloToDelete As Long, ByVal allRows As Boolean)

        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

#Region "Connessione"
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            cmd = cn.CreateCommand
#End Region

#Region "Query"
            With cmd
                .CommandText = "SP_UPDATE_PASSAGGI_OPERATORI_PRODOTTI_ANNULLATI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@idriga", ParameterDirection.Input, articoloToDelete, SqlDbType.BigInt, 0)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                AddParameter(cmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@allRows", ParameterDirection.Input, allRows, SqlDbType.Bit, 0)
                ' Sends 4 decimals when price precision is active and 2 otherwise, matching the
                ' rounding used for the row totals.
                Dim decimali As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo = True, 4, 2)
                AddParameter(cmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt, 0)
                .ExecuteNonQuery()
            End With
#End Region

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''resetta la stampa delle comande del conto e invia una comanda di annullamento
    Public Sub CTRLREMOTO_CancellaConto_MESSAGGIO(Optional ByVal azzeraComunque As Boolean = False)
        ' Resets the comanda printing of the account and can send a cancellation comanda. It does
        ' not delete rows itself.
        Try

            'se l'operatore non ha il permesso, esco fuori
            If Operatore._permessi.SCONTRINO_ELIMINARIGACONTO = False Then Exit Sub

            'gestione comanda
            If Operatore._permessi.SCONTRINO_ELIMINA_DOPO_COMANDA = False And _idSC_CA > 0 Then Exit Sub

            'cancello solo se play < di X
            If _idCA > 10000 And _idCA <= 15000 And azzeraComunque = False Then
                Exit Sub
            End If

            'cancello solo se play < di X
            If _idCA > 15000 And _idCA <= 20000 And azzeraComunque = False Then
                Exit Sub
            End If

            'resetto la stampa delle comande
            RESET_STAMPA_COMANDE(_idCA, AppParameters.Postazione)

            'INVIO UNA COMANDA DI ANNULLAMENTO
            If _VG_SCONTRINO_StampaMessaggioContoEliminato Then
                ' Sends comanda type 2 for the whole account, after the reset above.
                InviaStampaComande(_idCA, Operatore._nome, 2, -1, 0, AppParameters.Postazione)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''azzera il conto attivo - REMOTO
    Public Sub CTRLREMOTO_CancellaConto(Optional ByVal azzeraComunque As Boolean = False)
        ' Clears the whole active account, using the same permission checks and id-range checks as
        ' CTRLREMOTO_CancellaConto_MESSAGGIO.
        Try
            'se l'operatore non ha il permesso, esco fuori
            If Operatore._permessi.SCONTRINO_ELIMINARIGACONTO = False Then Exit Sub
            If Operatore._permessi.SCONTRINO_ELIMINA_DOPO_COMANDA = False And _idSC_CA > 0 Then Exit Sub

            'cancello solo se play < di X
            If _idCA > 10000 And _idCA <= 15000 And azzeraComunque = False Then
                Exit Sub
            End If

            'cancello solo se play < di X
            If _idCA > 15000 And _idCA <= 20000 And azzeraComunque = False Then
                Exit Sub
            End If

            'Funzione per eliminare ,se selezionato, il record associato nella tabella Fidelity.
            rimuoviFidelity()

            'gestione schermate piccole
            RESET_TASTIERINO_QUANTITA()
            ' Clears the quantity keypad and the article count before the account is emptied.
            _txtArticoliNumber.Text = ""

            ' Id 0 with allRows True traces every product of the account, and it must run before
            ' ResetContoAttivo empties it.
            If _VG_SCONTRINO_tracciaProdottiAnnullati Then WriteInScontriniOperatori(0, True)

            ' Passes True to ResetContoAttivo, which empties the active account.
            ResetContoAttivo(True)

            _timerSubtotaleDisplay.Enabled = False
            _timerSubtotaleDisplay.Enabled = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''cancella una riga dal db
    Private Sub DelRecordInScontrino(ByVal IDRiga As Long)

        ' Deletes one row of account _idCA on the database, passing the operator and station that
        ' did it.
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

#Region "Connessione"

            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            cmd = cn.CreateCommand
#End Region

#Region "Query"

            With cmd
                .CommandText = "SP_CANCELLA_RIGA_INSCONTRINO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
                AddParameter(cmd, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt, 0)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                .ExecuteNonQuery()

            End With

#End Region

#Region "Errore"
        Catch ex As Exception
            ' Errors are shown and not rethrown, and the Finally block releases the connection in
            ' every case.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

#End Region 'controllo

    End Sub

#End Region 'cancella riga

End Class
