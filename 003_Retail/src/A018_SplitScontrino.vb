''' <summary>
''' Shows the lines of one account (conto), read from the database, in a grid and moves them to
''' another account, either one line per row click or all at once with the button. FillConto runs
''' SP_LEGGI_CONTO for _idCA and turns each reader row into a ProdottoScontrino. AddRigaDTScontrino
''' formats each one and appends it to _tbScontrino, the table bound to _gridDataNEW. A move is
''' written through SP_UPDATE_IDCONTO_RIGA or SP_UPDATE_IDCONTO_RIGA_ALL; the source account is then
''' reloaded and RILEGGICONTO, ULTIMOCONTO or CONTOVUOTO is raised so the host can refresh the other
''' side. IDCONTO and IDCONTO_DEST should be set before the control becomes visible or AGGIORNA is
''' called, because a destination of -1 switches both move paths to the fixed account id 5000.
''' </summary>
Public Class A018_SplitScontrino

#Region "CUSTOM STRUCTURE"
    ''' <summary>
    ''' Holds one reader row's values on their way from FillConto to AddRigaDTScontrino; Confezione
    ''' stays text here and is parsed to Boolean only when the grid row is built.
    ''' </summary>
    Private Structure ProdottoScontrino
        Public Codice As String
        Public Giacenza As String
        Public Descrizione As String
        Public Confezione As String
        Public Quantita As Decimal
        Public Euro As Decimal
        Public Var As Decimal
        Public IsRalretor As Boolean
        Public IDRiga As Long
        Public CodiceListino As String
    End Structure

#End Region

#Region "Variabili Generali"
    Private Const NOMEFORM As String = "A018_SplitScontrino"
    Private Const MSGPREFX As String = ""

    ''' <summary>
    ''' Backing table of the grid; its schema comes from FormatScontrinoTable, and each FillConto
    ''' clears and refills it.
    ''' </summary>
    Private _tbScontrino As DataTable = Nothing
    ''' <summary>
    ''' Source account that FillConto reads; defaults to 1 until IDCONTO is set.
    ''' </summary>
    Private _idCA As Long = 1
    Private _ACCONTO_CONTO_ATTUALE As Decimal = Nothing


    ''' <summary>
    ''' Deposit name, set together with the amount and reset to empty when no deposit comes back.
    ''' </summary>
    Private _ACCONTO_CONTO_ATTUALE_NOME As String = ""

    ''' <summary>
    ''' Destination account for moves; the value -1 makes the click handler and the button use
    ''' account id 5000 instead.
    ''' </summary>
    Private _idCA_DEST As Long = -1

    ''' <summary>
    ''' Evento scatenato quando viene eliminata la riga relativa al CONTO selezionato
    ''' </summary>
    ''' <param name="contoDaRileggere"></param>
    Public Event RILEGGICONTO(ByVal contoDaRileggere As Long)

    ''' <summary>
    ''' Evento scatenato quando viene trasferita l'ultima riga
    ''' </summary>
    Public Event ULTIMOCONTO()

    ''' <summary>
    ''' Evento scatenato quando il conto sorgente è vuoto
    ''' </summary>
    ''' <param name="contoVuoto"></param>
    Public Event CONTOVUOTO(ByVal contoVuoto As Long)

#End Region
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Try
            ' Add any initialization after the InitializeComponent() call.
            _tbScontrino = New DataTable("SCONTRINI")
            ' The schema must exist before DataSource is assigned so that the grid generates its
            ' columns in table order, which AddRigaDTScontrino relies on when it hides Columns(0).
            FormatScontrinoTable(_tbScontrino)
            _gridDataNEW.RowTemplate.MinimumHeight = _VG_SCONTRINO_AltezzaRiga
            _gridDataNEW.DataSource = _tbScontrino
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the parameterless constructor first, so the table, row height and binding are ready
    ''' before anything else happens.
    ''' </summary>
    Public Sub New(ByVal statoTastoTouch As Boolean)

        ' Chiamata richiesta da Progettazione Windows Form.
        Me.New()
        Try
            ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Column order matters: CODARTICOLO is added first and is the grid column hidden later. The
    ''' values are written on the detached row in AddRigaDTScontrino before Rows.Add, so the
    ''' ReadOnly flags still let the row be filled.
    ''' </summary>
    Private Sub FormatScontrinoTable(ByVal tb As DataTable)
        Try
            ' PRODOTTO
            Dim _dc As New DataColumn()
            _dc.DataType = System.Type.GetType("System.String")
            _dc.ColumnName = "CODARTICOLO"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)
            ' DESCRIZIONE
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.String")
            _dc.ColumnName = "DESCRIZIONE"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)
            ' USCITE
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.String")
            _dc.ColumnName = "USCITA"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)
            ' DESCRIZIONE
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.String")
            _dc.ColumnName = "DESCRIZIONE2"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)
            ' CONFEZIONE
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.Boolean")
            _dc.ColumnName = "CONFEZIONE"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)
            ' GIACENZA
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.String")
            _dc.ColumnName = "GIACENZA"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)
            ' QUANTITA'
            _dc = New DataColumn()
            ' QUANTITA is the only column left editable.
            _dc.DataType = System.Type.GetType("System.Decimal")
            _dc.ColumnName = "QUANTITA"
            tb.Columns.Add(_dc)

            ' PREZZO
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.Decimal")
            _dc.ColumnName = "EURO"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)

            ' SCONTO
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.Decimal")
            _dc.ColumnName = "VAR"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)

            ' ISRALRETOR
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.Boolean")
            _dc.ColumnName = "ISRALRETOR"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)

            ' IDRIGA
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.Int64")
            _dc.ColumnName = "IDRIGA"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)

            ' CODLISTINO
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.String")
            _dc.ColumnName = "CODLISTINO"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)

            ' RIGO
            _dc = New DataColumn()
            ' RIGO holds the line total that AddRigaDTScontrino computes as quantity times price.
            _dc.DataType = System.Type.GetType("System.Decimal")
            _dc.ColumnName = "RIGO"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)

            ' RICHIEDIQUANTITA
            _dc = New DataColumn()
            _dc.DataType = System.Type.GetType("System.Boolean")
            _dc.ColumnName = "RICHIEDIQUANTITA"
            _dc.ReadOnly = True
            tb.Columns.Add(_dc)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Setting the source account does not reload the grid; call AGGIORNA or make the control
    ''' visible again.
    ''' </summary>
    Public Property IDCONTO() As Long
        Get
            Return _idCA
        End Get
        Set(ByVal value As Long)
            _idCA = value
        End Set
    End Property

    ''' <summary>
    ''' Setta  l'ID conto destinazione dell'SPLIT IN CONTO. 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IDCONTO_DEST() As Long
        Get
            Return _idCA_DEST
        End Get
        Set(ByVal value As Long)
            ' Assign -1 to go back to the path that uses account id 5000.
            _idCA_DEST = value
        End Set
    End Property

    Private Sub A018_SplitScontrino_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try

            ' No database read happens until the global initialization flag is set, so early
            ' visibility changes do nothing.
            If Not _VG_inizializzazioneAvvenuta Then Exit Sub
            ' Every time the control is shown, the source account is read again.
            If Me.Visible Then
                FillConto(_idCA)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Public reload for the host, for example after changing IDCONTO while the control is already
    ''' visible.
    ''' </summary>
    Public Sub AGGIORNA()
        Try
            FillConto(_idCA)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the trimmed code equals any of the ten configured codes; for example " X "
    ''' is compared as "X". The click handler ignores such rows. Any exception, such as a Nothing
    ''' code failing on Trim, is reported and gives False.
    ''' </summary>
    Private Function SELRILIA_IS_PRODOTTO_SPIAGGIA(ByVal codProdotto As String) As Boolean
        Dim isSpiaggia As Boolean = False
        Try
            Dim codice As String = codProdotto.Trim()
            If codice = _VG_SELRILIA_OMB_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_TEN_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_CAB_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_PAR_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_GAM1_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_GAM2_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_GAM3_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_ACC_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_CON_CodiceAssociato Then
                isSpiaggia = True
            ElseIf codice = _VG_SELRILIA_PCK_CodiceAssociato Then
                isSpiaggia = True
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            isSpiaggia = False
        End Try
        Return isSpiaggia
    End Function

    ''' <summary>
    ''' The table is cleared first, so a failed read leaves an empty grid rather than stale lines.
    ''' </summary>
    Private Sub FillConto(ByVal id As Long, Optional ByVal isU88pat As Boolean = False)

        Dim cnConto As New SqlClient.SqlConnection
        Dim drConto As SqlClient.SqlDataReader = Nothing
        Try
            'svuoto il datatable
            _tbScontrino.Rows.Clear()

            ' apro la connessione e converto l'id in stringa
            cnConto.ConnectionString = CNS(0)
            cnConto.Open()

            ' Three inputs (account, operator, workstation) and three outputs (customer code,
            ' deposit, deposit name).
            Dim parMatr(5) As SqlClient.SqlParameter
            parMatr(0) = GestioneDB.GetPar__IN("@idConto", id, SqlDbType.BigInt, 0)
            parMatr(1) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            parMatr(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            parMatr(3) = GestioneDB.GetPar_OUT("@codCliente", "", SqlDbType.NChar, 16)
            parMatr(4) = GestioneDB.GetParDecimal_OUT("@acconto", 0, 18, 9, 0)
            parMatr(5) = GestioneDB.GetPar_OUT("@nomeAcconto", "", SqlDbType.NVarChar, 100)

            GestioneDB.FillReaderBySPInTransazione(cnConto, Nothing, "SP_LEGGI_CONTO", parMatr, drConto)

            ' Fifteen slots matching indexes 0 to 14; GetValues copies only as many fields as both
            ' the reader and the array have.
            Dim values(14) As Object
            While drConto.Read()
                ' prelevo i valori
                drConto.GetValues(values)
                ' Rows whose first field is empty are skipped; a DBNull there also gives ""
                ' through ToString.
                If Not IsNothing(values(0)) AndAlso values(0).ToString <> "" Then
                    Dim Riga As New ProdottoScontrino
                    Riga.Codice = values(1).ToString

                    Riga.Giacenza = values(2).ToString
                    Riga.Descrizione = values(3).ToString
                    Riga.Confezione = values(4).ToString
                    ' The numbers pass through text, so CDec parses them with the current
                    ' culture's decimal separator.
                    Riga.Quantita = CDec(values(5).ToString)
                    Riga.Euro = CDec(values(6).ToString)
                    Riga.Var = CDec(values(7).ToString)

                    Riga.IsRalretor = CBool(values(8).ToString)
                    Riga.IDRiga = CLng(values(12).ToString)
                    Riga.CodiceListino = values(13).ToString

                    Dim richiediQuantita As Boolean = CBool(values(14))

                    AddRigaDTScontrino(Riga, richiediQuantita)

                End If

            End While

            ' SqlClient fills output parameters only after the reader is closed, so the deposit
            ' can be read only from here on.
            drConto.Close()
            ' The deposit amount and its name are taken from the outputs; when there is no amount,
            ' both fall back to 0 and an empty name.
            If Not IsNothing(parMatr(4).Value) Then
                _ACCONTO_CONTO_ATTUALE = parMatr(4).Value

                If Not IsNothing(parMatr(5).Value) Then
                    _ACCONTO_CONTO_ATTUALE_NOME = parMatr(5).Value
                Else
                    _ACCONTO_CONTO_ATTUALE_NOME = ""
                End If
            Else
                _ACCONTO_CONTO_ATTUALE = 0
                _ACCONTO_CONTO_ATTUALE_NOME = ""
            End If

            ' chiudo drConto
            drConto.Dispose()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs whether the read succeeded or failed, so the connection is released on both
            ' paths.
            GestioneDB.KillConn(cnConto)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one grid row: the leading exit digit and the display text both come from the encoded
    ''' description, prices are formatted to four or two decimals depending on the precision flag,
    ''' and RIGO gets the rounded product of quantity and price. After adding the row, it selects
    ''' the grid row whose IDRIGA matches the one just added.
    ''' </summary>
    Private Sub AddRigaDTScontrino(ByVal riga As ProdottoScontrino, ByVal richiediQuantita As Boolean)

        Try
            Dim nr As DataRow
            nr = _tbScontrino.NewRow
            nr("CODARTICOLO") = riga.Codice

            nr("GIACENZA") = riga.Giacenza

            ' USCITA is a String column, so the integer exit number is stored as text, for example
            ' "3".
            nr("USCITA") = GetUscitaFromDescrizione(riga.Descrizione)
            nr("DESCRIZIONE") = riga.Descrizione

            nr("DESCRIZIONE2") = GetDescrizioneVisualizzata(riga.Descrizione)

            ' fix x la stampa in scontrino
            nr("CONFEZIONE") = Boolean.Parse(riga.Confezione)

            ' The quantity passes through text and Double before it lands in the Decimal column.
            nr("QUANTITA") = Double.Parse(riga.Quantita).ToString
            If _VG_PRECISIONEPREZZI_Attivo Then
                ' The formatted string is converted back into the Decimal column, so the value is
                ' rounded first; 1.23456 becomes 1.2346 here, or 1.23 in the two-decimal branch.
                nr("EURO") = Format(riga.Euro, "0.0000")
                nr("VAR") = Format(riga.Var, "0.0000")
            Else
                nr("EURO") = Format(riga.Euro, "0.00")
                nr("VAR") = Format(riga.Var, "0.00")
            End If

            nr("ISRALRETOR") = riga.IsRalretor
            nr("IDRIGA") = riga.IDRiga
            nr("CODLISTINO") = riga.CodiceListino

            'NOTA IDRIGA VIENE PASSATO MA NON VIENE VISUALIZZATO
            'il TOTALE LO DOBBIAMO CALCOLARE SULLA BASE DEL NUMERO DI DIGIT DEL PREZZO
            If _VG_PRECISIONEPREZZI_Attivo Then
                ' Example: quantity 3 at 1.25 gives 3.75, rounded by stdRND4 or stdRND depending
                ' on price precision.
                nr("RIGO") = stdRND4(riga.Quantita * riga.Euro)
            Else
                nr("RIGO") = stdRND((riga.Quantita * riga.Euro))
            End If
            nr("RICHIEDIQUANTITA") = richiediQuantita

            _tbScontrino.Rows.Add(nr)

            ' Column 0 is CODARTICOLO because of the order used in FormatScontrinoTable.
            _gridDataNEW.Columns(0).Visible = False

            ' The row's position in the table is used as the grid row index when selecting it.
            For Each r As DataRow In _tbScontrino.Rows
                If r("IDRIGA") = riga.IDRiga Then
                    _gridDataNEW.Rows(_tbScontrino.Rows.IndexOf(r)).Selected = True

                End If
            Next


        Catch ex As Exception


            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Restituisce se c'è, lo stato di sospensione presente nella prima parte della descrizione, se non c'è 1
    ''' </summary>
    ''' <param name="descrizione">String</param>
    ''' <returns>Stato di Sospensione (primo carattere numerico della descrizione), altrimenti 1</returns>
    ''' <remarks></remarks>
    Private Function GetUscitaFromDescrizione(ByVal descrizione As String) As Integer
        ' Defaults to 1: "3Pizza" gives 3, while "Pizza" or an empty description gives 1.
        Dim retUscita As Integer = 1

        Try
            If Len(descrizione) > 0 AndAlso IsNumeric(Mid(descrizione, 1, 1)) Then
                retUscita = CInt(Mid(descrizione, 1, 1))
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return retUscita
    End Function

    ''' <summary>
    ''' Ottiene la descrizione senza la parte varianti
    ''' </summary>
    ''' <param name="descrizioneCodificata">Stringa dalla quale estrapolare la descrizione senza varianti</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Private Function GetDescrizioneVisualizzata(ByVal descrizioneCodificata As String, Optional ByVal onlyFirst As Boolean = False) As String
        ' Splits on "§". The first part's display text starts at character 22. In each further
        ' part, characters 1–16 are the variant code, 17 is the sign, 18 is a one-digit quantity,
        ' 19–21 are whole euros and 22–23 are cents. Each variant whose name is found adds an
        ' indented line; variants with no name are left out. With onlyFirst, only the first part's
        ' text is returned.
        Dim strRet As String = ""
        Try
            Dim varianti() As String = descrizioneCodificata.Split("§"c)

            If Not IsNothing(varianti) Then
                If onlyFirst Then
                    strRet = Mid(varianti(0), 22)
                Else
                    For i As Integer = 0 To UBound(varianti)
                        If i = 0 Then
                            strRet = Mid(varianti(0), 22)
                        Else
                            Dim varCode As String = Mid(varianti(i), 1, 16)
                            Dim varDenominazione As String = GetDenominazioneVariante(varCode)
                            Dim varPrezzo As Decimal
                            ' A single character becomes the quantity, so at most 9 marks are
                            ' drawn per variant.
                            Dim varQta As Integer = Mid(varianti(i), 18, 1)
                            If Mid(varianti(i), 17, 1) = "-" Then varQta = 0 - varQta
                            ' Example: "001" and "50" give 1 + 50/100 = 1.50. With sign "-" and
                            ' quantity 2, the price is negated and the line reads "      -- Name
                            ' (-1.50 €)".
                            varPrezzo = CDbl(Mid(varianti(i), 19, 3)) + Convert.ToDouble(CDec(Mid(varianti(i), 22, 2)) / 100)
                            If varQta < 0 Then varPrezzo = -varPrezzo
                            If varDenominazione <> "" Then
                                If varQta > 0 Then
                                    ' The "+" prefix is added by hand here because the price is
                                    ' positive in this branch; a zero price shows no suffix.
                                    Dim suffPrezzo As String = IIf(varPrezzo <> 0, " (+" & Format(varPrezzo, "0.00") & " €)", "")

                                    strRet &= vbCrLf & "      " & New String("+"c, varQta) & " " & varDenominazione & suffPrezzo
                                ElseIf varQta = 0 Then
                                    ' With quantity 0, only the variant name is shown, with
                                    ' neither marks nor price.
                                    strRet &= vbCrLf & "      " & varDenominazione
                                Else
                                    Dim suffPrezzo As String = IIf(varPrezzo <> 0, " (" & Format(varPrezzo, "0.00") & " €)", "")
                                    strRet &= vbCrLf & "      " & New String("-"c, -varQta) & " " & varDenominazione & suffPrezzo
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return strRet
    End Function

    ''' <summary>
    ''' One database call per variant code; a DBNull result or a reported error returns "", which
    ''' makes the caller leave that variant out.
    ''' </summary>
    Private Function GetDenominazioneVariante(ByVal codiceVariante As String) As String
        Dim stRet As String = ""
        Dim cnFunc As New SqlClient.SqlConnection
        Try
            ' apro la connessione 
            cnFunc.ConnectionString = CNS(0)
            cnFunc.Open()

            Dim parFunc(1) As SqlClient.SqlParameter
            parFunc(0) = GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            parFunc(1) = GestioneDB.GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 200)

            GestioneDB.EseguiSPInTransazione(cnFunc, Nothing, "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", parFunc, 0)

            If Not IsDBNull(parFunc(1).Value) Then
                stRet = parFunc(1).Value
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cnFunc)
        End Try
        Return stRet
    End Function

    ''' <summary>
    ''' Moves the clicked line out of the source account. The grid's CurrentRow index is used
    ''' directly as the index into _tbScontrino. Rows recognised by SELRILIA_IS_PRODOTTO_SPIAGGIA
    ''' are ignored.
    ''' </summary>
    Private Sub _gridDataNEW_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _gridDataNEW.CellMouseUp
        Try

            'in quanto passato subito Exit Sub dal vincolo sul numero di selezionati
            'attento il cell mouse up lo lancia due volte
            If _gridDataNEW.Rows.Count() = 0 Then
                Exit Sub
            Else

                Dim rowSelected As Integer = Me._gridDataNEW.CurrentRow.Index
                If rowSelected < 0 Then Exit Sub
                Dim righe = _tbScontrino.Rows
                'id dell'articolo
                Dim IDRiga As Long = righe(rowSelected)("IDRIGA")

                'CODICE DELL'ARTICOLO
                Dim CODARTICOLO As String = righe(rowSelected)("CODARTICOLO")
                ' These product codes are never moved by a click.
                If SELRILIA_IS_PRODOTTO_SPIAGGIA(CODARTICOLO) Then Exit Sub

                'se non è specificato IDCONTO_DESTINAZIONE, ne creiamo uno nuovo
                'All'IDRiga da trasferire nuovo passando 5000 come conto destinazione
                If _idCA_DEST = -1 Then

                    'trasferisce l'IDRIGA selezionata al nuovo IDCONTO
                    WriteNewIDCONTO(IDRiga, 5000)

                    'carica la nuova dataGrid rimanente con alcune righe
                    FillConto(_idCA)

                    ' Must match the id passed to WriteNewIDCONTO just above, so that the host
                    ' rereads the account that received the line.
                    Dim newID As Long = 5000

                    'espleto l'evento
                    RaiseEvent RILEGGICONTO(newID)



                    'verifichiamo se sono state trasferite tutte le righe, altrimenti le trasferiamo
                    If _gridDataNEW.Rows.Count() = 0 Then

                        'trasferisce tutti gli IDRIGA selezionata al nuovo IDCONTO
                        'raggruppa i due tavolini qualora dovessero essere aperti contemporaneamente
                        RETRANSFERALLROWS(5000, _idCA)

                        RaiseEvent ULTIMOCONTO()
                    End If

                Else

                    'trasferisce l'IDRIGA selezionata al nuovo IDCONTO
                    WriteNewIDCONTO(IDRiga, _idCA_DEST)

                    'carica la nuova dataGrid rimanente con alcune righe
                    FillConto(_idCA)

                    'espleto l'evento
                    RaiseEvent RILEGGICONTO(_idCA_DEST)

                    'verifichiamo se il conto sorgente è rimasto vuoto
                    If _gridDataNEW.Rows.Count() = 0 Then
                        ' With an explicit destination, the emptied source is only reported;
                        ' nothing is moved back.
                        RaiseEvent CONTOVUOTO(_idCA)
                    End If
                End If

            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Riscrive il DB spostando il prodotto nel nuovo conto
    ''' </summary>
    ''' <param name="IDRiga">IDRiga dell'articolo da spostare, questa ci riconduce all'idconto sorgente</param>
    ''' <param name="IDConto">IDConto destinazione al quale associare l'articolo</param>
    ''' <remarks></remarks>
    Private Sub WriteNewIDCONTO(ByVal IDRiga As Long, ByVal IDConto As Long)
        ' Errors are reported but not rethrown, so the click handler still reloads and raises its
        ' event after a failed move.
        Dim cn As New SqlClient.SqlConnection
        Try

            cn.ConnectionString = CNS(0)
            cn.Open()

            Dim parMatr(2) As System.Data.SqlClient.SqlParameter
            parMatr(0) = GestioneDB.GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)
            parMatr(1) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt, 0)
            parMatr(2) = GestioneDB.GetPar__IN("@codPostazioneCALL", _
                                                AppParameters.Postazione, SqlDbType.NChar, 10)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_IDCONTO_RIGA", parMatr, 0)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Riscrive il DB spostando tutti i prodotti del conto sorgente nel nuovo conto
    ''' </summary>
    ''' <param name="IDConto">IDConto sorgente dal quale spostare gli articoli</param>
    ''' <param name="IDContoNew">IDConto destinazione al quale associare gli articoli</param>
    ''' <remarks></remarks>
    Private Sub RETRANSFERALLROWS(ByVal IDConto As Long, ByVal IDContoNew As Long)
        ' Unlike WriteNewIDCONTO, this rethrows: in the caller, the Catch reports the error and
        ' any remaining steps, such as the reload and the events, are skipped.
        Dim cn As New SqlClient.SqlConnection
        Try

            cn.ConnectionString = CNS(0)
            cn.Open()

            Dim parMatr(2) As System.Data.SqlClient.SqlParameter
            parMatr(0) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt, 0)
            parMatr(1) = GestioneDB.GetPar__IN("@IDContoNew", IDContoNew, SqlDbType.BigInt, 0)
            parMatr(2) = GestioneDB.GetPar__IN("@codPostazioneCALL", _
                                                AppParameters.Postazione, SqlDbType.NChar, 10)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_IDCONTO_RIGA_ALL", parMatr, 0)


        Catch ex As Exception
            Throw
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Moves every line at once. Without a destination, it reloads, raises RILEGGICONTO(5000), then
    ''' moves all lines of account 5000 into _idCA and raises ULTIMOCONTO. With a destination, it
    ''' moves all lines, reloads, raises RILEGGICONTO for the destination and then CONTOVUOTO for
    ''' the source without checking the row count.
    ''' </summary>
    Private Sub _btnTUTTI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnTUTTI.Click
        Try

            'trasferiamo tutte le righe al conto selezionato


            'All'IDRiga da trasferire nuovo passando 5000 come conto destinazione
            If _idCA_DEST = -1 Then

                'carica la nuova dataGrid rimanente con alcune righe
                FillConto(_idCA)
                ' Same fixed id as in the click handler, so the host rereads the same account.
                Dim newID As Long = 5000


                'espleto l'evento
                RaiseEvent RILEGGICONTO(newID)

                'trasferisce tutti gli IDRIGA selezionata al nuovo IDCONTO
                'raggruppa i due tavolini qualora dovessero essere aperti contemporaneamente
                RETRANSFERALLROWS(5000, _idCA)

                RaiseEvent ULTIMOCONTO()

            Else

                ' The move comes first here, so the following FillConto shows the source after the
                ' transfer.
                RETRANSFERALLROWS(_idCA, _idCA_DEST)

                'carica la nuova dataGrid rimanente con alcune righe
                FillConto(_idCA)

                'espleto l'evento
                RaiseEvent RILEGGICONTO(_idCA_DEST)

                'evento di conto SORGENTE è vuoto
                RaiseEvent CONTOVUOTO(_idCA)


            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try


    End Sub
End Class
