' Handles the receipt control's price-list buttons, account switching, the operator tied to an
' account, event logging, table lookup by account, fidelity-card state and fingerprint-driven card
' entry. Each database routine opens a new connection from GestioneDB.CNS, fills a parameter array
' sized to its stored procedure, runs it with Nothing as the transaction, and releases the
' connection in Finally. Most errors are traced and shown through Msg.Err rather than passed to
' the caller. Every account change ends in CaricaDatiContoAttivo, which reloads the grid, the
' radio buttons and the change display for _idCA. The shared search form _frmRicerca serves
' several purposes: _ricercaMODE is set before it opens and tells the confirmation handler how to
' read the chosen row.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits UserControl

#Region "Varie"

    '******************************************************************
    ' GET DT EVENTI
    '******************************************************************
    Private Function Get_DT_Eventi(ByVal codicePostazione As String) As DataTable
        ' Returns the events that SP_EVENTI_SQL_SELECT selects for the given workstation. The
        ' table is created before the Try, so a failure still returns an empty table named EVENTI
        ' rather than Nothing.
        Dim dt As New DataTable("EVENTI")
        Dim sconn As New SqlConnection
        Dim objcommand As SqlClient.SqlCommand
        Dim parNum As Integer

        Try
            sconn.ConnectionString = GestioneDB.CNS

            sconn.Open()

            ' VB array bounds are upper indexes, so declaring parNum - 1 gives exactly parNum
            ' slots, here indexes 0 and 1.
            parNum = 2

            Dim sqlPars(parNum - 1) As SqlClient.SqlParameter

            sqlPars(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            ' The current value of _ultimoIDEVENTO is sent as @lastID. This method never updates
            ' that field.
            sqlPars(1) = GestioneDB.GetPar__IN("@lastID", _ultimoIDEVENTO, SqlDbType.BigInt, 0)

            GestioneDB.FillDataTableBySPInTransazione(sconn, Nothing, "SP_EVENTI_SQL_SELECT", sqlPars, dt)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' KillConn runs in Finally, so the connection is released on success and on failure,
            ' including when Open itself threw.
            GestioneDB.KillConn(sconn)

        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Logs an event against the active account by passing idContoAttuale as the numeric value, so
    ''' callers don't need to know which account is selected.
    ''' </summary>
    Public Sub DB_EVENTI_SQL_INSERT_WithoutCA(tipo As Integer, valorestring As String, valorestring2 As String, valore2 As Decimal)
        Try
            DB_EVENTI_SQL_INSERT(tipo, idContoAttuale, valorestring, valorestring2, valore2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one event row through SP_EVENTI_SQL_INSERT, tagged with the workstation from
    ''' AppParameters.Postazione and the logged-in operator's code, so callers supply only the type
    ''' and the values. Failures are shown to the user and not rethrown, so a caller cannot tell
    ''' from this call whether the row was saved.
    ''' </summary>
    Public Sub DB_EVENTI_SQL_INSERT(tipo As Integer, valore As Long, valorestring As String, valorestring2 As String, valore2 As Decimal)
        Dim sconn As New SqlConnection
        Dim objcommand As SqlClient.SqlCommand
        Dim parNum As Integer

        Try
            sconn.ConnectionString = GestioneDB.CNS

            sconn.Open()

            parNum = 7

            Dim sqlPars(parNum - 1) As SqlClient.SqlParameter

            sqlPars(0) = GestioneDB.GetPar__IN("@codpostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            sqlPars(1) = GestioneDB.GetPar__IN("@tipo", tipo, SqlDbType.Int, 0)
            sqlPars(2) = GestioneDB.GetPar__IN("@valore", valore, SqlDbType.BigInt, 0)
            sqlPars(3) = GestioneDB.GetPar__IN("@valorestring", valorestring, SqlDbType.VarChar, 1000)
            sqlPars(4) = GestioneDB.GetPar__IN("@valorestring2", valorestring2, SqlDbType.VarChar, 1000)
            sqlPars(5) = GestioneDB.GetParDecimal__IN("@valore2", valore2, 18, 9, 0)
            sqlPars(6) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(sconn, Nothing, "SP_EVENTI_SQL_INSERT", sqlPars, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(sconn)

        End Try
    End Sub

#End Region

#Region "Selezione Listinio"

    ''' <summary>
    ''' One handler serves all five price-list buttons: the clicked control's Name decides which
    ''' code, L1 to L5, goes into _codListinoOpzionato and which button is highlighted.
    ''' </summary>
    Private Sub _rdbListino_Click(sender As Object, e As EventArgs) Handles _rdbListino01.Click, _rdbListino02.Click, _rdbListino03.Click, _rdbListino04.Click, _rdbListino05.Click
        ' In the Standard edition the price list cannot change: a three-line localized notice is
        ' shown and the click is ignored.
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(Localizzazione._DG("88880602") & ControlChars.NewLine & Localizzazione._DG("88880603") & ControlChars.NewLine & Localizzazione._DG("88880604"), True, 0)
            Return
        End If


        ' Operators without VENDITA_CAMBIO_LISTINO are stopped with no message, and the previous
        ' price list stays in _codListinoOpzionato.
        If Not Operatore._permessi.VENDITA_CAMBIO_LISTINO Then
            Exit Sub
        End If
        Try

            ' The match is on the Name string and there is no Case Else, so a renamed button would
            ' only refocus without changing the list.
            Dim listino As String = CType(sender, Control).Name
            Select Case listino
                Case "_rdbListino01"
                    _codListinoOpzionato = "L1"
                    evidenziaListinoSelezionato(1)
                Case "_rdbListino02"
                    _codListinoOpzionato = "L2"
                    evidenziaListinoSelezionato(2)
                Case "_rdbListino03"
                    _codListinoOpzionato = "L3"
                    evidenziaListinoSelezionato(3)
                Case "_rdbListino04"
                    _codListinoOpzionato = "L4"
                    evidenziaListinoSelezionato(4)
                Case "_rdbListino05"
                    _codListinoOpzionato = "L5"
                    evidenziaListinoSelezionato(5)
            End Select

            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Checks exactly one of the five buttons and clears the others. A value outside 1 to 5 clears
    ''' all five; for example, 0 leaves no price list shown as selected.
    ''' </summary>
    Private Sub evidenziaListinoSelezionato(ByVal listino As Integer)
        Try
            _rdbListino01.Checked = IIf(listino = 1, True, False)
            _rdbListino02.Checked = IIf(listino = 2, True, False)
            _rdbListino03.Checked = IIf(listino = 3, True, False)
            _rdbListino04.Checked = IIf(listino = 4, True, False)
            _rdbListino05.Checked = IIf(listino = 5, True, False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region "Selezione Conto"


#Region "Richiesta e gestione ricerca generalizzata"

    ''' <summary>
    ''' Disposes the search form and resets the field when the form closes. The click handlers test
    ''' IsNothing(_frmRicerca) to decide whether to open a new form, so without this reset the next
    ''' click would try to close a disposed form instead of opening one.
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the user confirms a row in the shared search form. _ricercaMODE, set by whichever
    ''' handler opened the form, decides how the row is used: 0 switches the account, 1 and 2 hand
    ''' the account to another operator, and 3 sets the account's initial operator.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(valore As DataRow) Handles _frmRicerca.valoreConfermato
        Try

            Select Case _ricercaMODE
                Case 0
                    'CAMBIO CONTO
                    Dim idConto As Integer = IIf(IsDBNull(valore.Item("IDCONTO")), -1, valore.Item("IDCONTO"))
                    ' A DBNull IDCONTO becomes -1, which is then loaded as the active account like
                    ' any other id.
                    _idCA = idConto
                    CaricaDatiContoAttivo(_idCA)
                Case 1
                    'MODIFICA OPERATORE DI CONTO
                    Dim referente_utente As String = IIf(IsDBNull(valore.Item("UTENTE")), "", valore.Item("UTENTE"))
                    Dim referente_password As String = IIf(IsDBNull(valore.Item("PASSWORD")), "", valore.Item("PASSWORD"))
                    Dim referente_barcode As String = IIf(IsDBNull(valore.Item("BARCODE")), "", valore.Item("BARCODE"))

                    ' A row with a blank UTENTE skips the whole handover, so such a row has no
                    ' effect.
                    If referente_utente.Trim() <> "" Then
                        ' Both keypad buffers are reset before the dialog is shown and are read
                        ' only after it closes. This keeps a value or a cancel flag left by an
                        ' earlier prompt from being taken as this entry.
                        _bufferTastierinoPWD = "" : _bufferAnnulloTastierinoPWD = False

                        'TASTIERINO NUMERICO PER LA GESTIONE DELLA CASSA
                        _tastNumPWD = New V007_CommonKeypadPWD(ParentForm, "Digitare la Password...", "", 10, True)
                        _tastNumPWD.ShowDialog()
                        _tastNumPWD.Dispose()
                        _tastNumPWD = Nothing

                        ' A cancelled keypad does nothing. Otherwise the typed text must equal the
                        ' row's PASSWORD, with DBNull treated as an empty string, before the
                        ' account is transferred.
                        If _bufferAnnulloTastierinoPWD = False Then
                            If _bufferTastierinoPWD = referente_password Then
                                ' The handover identifies the new operator by BARCODE.
                                ' Operatore._nome is read after the call, so the box shows
                                ' whatever operator that procedure leaves current.
                                ProceduraChiusuraContoConUnAltroUtente(referente_barcode, False)
                                _txtCodOperatore.Text = Operatore._nome
                            Else
                                Msg.Info("Password errata", True, 0)
                            End If
                        End If

                    End If

                ' Mode 2 transfers the account by barcode alone, without a password prompt.
                Case 2
                    'MODIFICA OPERATORE DI CONTO
                    Dim referente_barcode As String = IIf(IsDBNull(valore.Item("BARCODE")), "", valore.Item("BARCODE"))

                    If referente_barcode.Trim() <> "" Then
                        ProceduraChiusuraContoConUnAltroUtente(referente_barcode, False)
                        _txtCodOperatore.Text = Operatore._nome
                    End If

                Case 3
                    'OPERATORE INIZIALE DI UN CONTO


                    Dim codOperatore As String = IIf(IsDBNull(valore.Item("CODOPERATORE")), "", valore.Item("CODOPERATORE"))
                    Dim nomeOperatore As String = IIf(IsDBNull(valore.Item("UTENTE")), "", valore.Item("UTENTE"))

                    If codOperatore.Trim() <> "" Then
                        ' When _VG_SCONTRINO_UsaOperatoreInizialeMode is 2, the operator on the
                        ' active receipt changes at once. In any other mode the choice is only
                        ' kept in the imposed-operator name and code.
                        Select Case _VG_SCONTRINO_UsaOperatoreInizialeMode
                            Case 2
                                CambiaOperatoreScontrino(_idCA, "-SPECIAL---0001-", codOperatore)
                            Case Else
                                ' The name has to be assigned before the code, because the
                                ' CodOperatoreInizialeImposto setter copies
                                ' _nomeOperatoreInizialeImposto into the label.
                                _nomeOperatoreInizialeImposto = nomeOperatore
                                CodOperatoreInizialeImposto = codOperatore
                        End Select


                    Else
                        ' A row without CODOPERATORE clears the stored initial operator, except in
                        ' mode 2, where nothing changes.
                        Select Case _VG_SCONTRINO_UsaOperatoreInizialeMode
                            Case 2
                            Case Else
                                _nomeOperatoreInizialeImposto = ""
                                CodOperatoreInizialeImposto = ""
                        End Select

                    End If
                    REFOCUS(Nothing, Nothing)
                Case Else
                    ' An unknown mode leaves without calling REFOCUS.
                    Exit Sub
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' ClickPlus adds a longClick flag to the usual arguments. Only the dynamic third button uses
    ''' it.
    ''' </summary>
    Private Sub _rdbConto_Click(sender As Object, e As EventArgs, longClick As Boolean) Handles _rdbConto01.ClickPlus, _rdbConto02.ClickPlus, _rdbContoXX.ClickPlus
        ' While _MODESPLIT is set, every account change is refused before any other check.
        If _MODESPLIT Then
            'In caso di SPLIT non può cambiare conto.
            Exit Sub
        End If

        Try

            Dim nome As String = CType(sender, Control).Name
            Select Case nome
                Case "_rdbConto01"
                    ' The account is reloaded only when the id differs, so pressing the fixed
                    ' account that is already active does not refresh the grid.
                    If (_idCA <> 1) Then
                        _idCA = 1
                        CaricaDatiContoAttivo(_idCA)
                    End If
                Case "_rdbConto02"
                    If (_idCA <> 2) Then
                        _idCA = 2
                        CaricaDatiContoAttivo(_idCA)
                    End If
                Case "_rdbContoXX"
                    ' The dynamic button needs at least one of the _Mod_BAR, _Mod_RISTORANTE or
                    ' _Mod_PLAYA flags. Without them it only shows the localized notice.
                    If Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_PLAYA Then
                        Msg.Info(Localizzazione._DG("88880602") & ControlChars.NewLine & Localizzazione._DG("88880603") & ControlChars.NewLine & Localizzazione._DG("88880604"), True, 0)

                    ElseIf longClick = False Then
                        'APERTURA FORM SELEZIONE CONTO DINAMICA NELL'HOME
                        _formSelezioneContoDinamica = New B010_SelezioneConto(Nothing, Nothing, 0, 0)
                        With _formSelezioneContoDinamica
                            ' The dialog receives the active id shifted down by two. For example,
                            ' _idCA 5 is passed as 3, while accounts 1 and 2 are passed as -1 and
                            ' 0. Its idContoCambiato event is handled by CaricaDatiContoAttivo, so
                            ' a choice made there reloads the account while the dialog is still
                            ' open.
                            .idContoCorrente = _idCA - 2
                            .ShowDialog(ParentForm)
                        End With
                        _formSelezioneContoDinamica.Dispose()
                        _formSelezioneContoDinamica = Nothing

                    'applicazione tenuta per i ristoranti FONDAMENTALE
                    ElseIf IsNothing(_frmRicerca) Then

                        ' A long click opens the generalized search in mode 0 instead, so the
                        ' confirmed row is treated as an account change. If the form is already
                        ' open, the click closes it.
                        _ricercaMODE = 0
                        _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 800, 1, Nothing, Nothing, False, False)
                        _frmRicerca.ShowDialog(Me)
                    Else
                        _frmRicerca.Close()
                    End If

            End Select
            ' REFOCUS also runs when the click changed nothing, for example when an already active
            ' fixed account is pressed again.
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Modifica operatore iniziale di un conto"

    ''' <summary>
    ''' Setting the code also refreshes the label, which shows the name field, and hides the label
    ''' when the code is blank. The assigned value must not be Nothing, because Trim is called on
    ''' it.
    ''' </summary>
    Private Property CodOperatoreInizialeImposto As String
        Get
            Return _codOperatoreInizialeImposto
        End Get
        Set(value As String)
            _codOperatoreInizialeImposto = value
            _txtCodOperatoreImposto.Text = _nomeOperatoreInizialeImposto
            _txtCodOperatoreImposto.Visible = IIf(_codOperatoreInizialeImposto.Trim() = "", False, True)
        End Set
    End Property

    ''' <summary>
    ''' The search opens in mode 3 only when _VG_SCONTRINO_UsaOperatoreIniziale is on and the
    ''' operator has SCONTRINO_IMPOSTA_OPERATORE_CONTO; a second click while it is open closes it.
    ''' Without the permission a notice is shown.
    ''' </summary>
    Private Sub _txtCodOperatore_Click(sender As Object, e As EventArgs) Handles _txtCodOperatore.Click
        Try
            Select Case Libreria_Impostazioni._VG_SCONTRINO_UsaOperatoreIniziale
                Case True
                    If Operatore._permessi.SCONTRINO_IMPOSTA_OPERATORE_CONTO Then

                        If IsNothing(_frmRicerca) Then
                            _ricercaMODE = 3
                            _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 851, 1, Nothing, Nothing, True, False)
                            _frmRicerca.ShowDialog(Me)
                        Else
                            _frmRicerca.Close()
                        End If
                    Else
                        Msg.Info("Permessi insufficenti", True, 0)
                    End If


                ' When the setting is off, the click does nothing.
                Case False


            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the imposed-operator label clears it. The code is set first, so the setter hides
    ''' the label while the old name is still in the name field, and the name is cleared just after.
    ''' </summary>
    Private Sub _txtCodOperatoreImposto_Click(sender As Object, e As EventArgs) Handles _txtCodOperatoreImposto.Click
        Try
            CodOperatoreInizialeImposto = ""
            _nomeOperatoreInizialeImposto = ""

            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Carica dati conto"

    '******************************************************************
    ' GESTIONE DEL TAVOLO DEL CONTO
    '******************************************************************

    Public Sub CaricaDatiContoAttivo(ByVal idContoAttivo As Integer) Handles _formSelezioneContoDinamica.idContoCambiato
        ' Reloads everything for the given account: fidelity state is dropped, the description and
        ' grid are refreshed, the first row is selected, the radio buttons follow the id and the
        ' change display is reset. Callers usually set _idCA before calling, but it is set again
        ' here so the dialog event can call this method directly.
        Try

            rimuoviFidelity()
            ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 1

            _idCA = idContoAttivo

            _txtConto.Text = REG_getDescrizioneConto(_idCA, False, False)
            ' The article display is cleared because it may still hold text written through
            ' stringaDisplayFidelity or stringaDisplayGeneral.
            _txtArticoliNumber.Text = ""

            FillConto(_idCA, False)

            FirstRowSelected()

            _rdbConto01.Checked = _idCA = 1
            _rdbConto02.Checked = _idCA = 2
            ' Any id other than 1 or 2 checks the dynamic button, including -1 from a search row
            ' without IDCONTO.
            _rdbContoXX.Checked = (Not _idCA = 1) And (Not _idCA = 2)

            ' _matriceConti is indexed directly by the account id, so the id must be a valid index
            ' into it. The remaining change is formatted with two decimals, so 3.5 is shown as
            ' 3.50, and then both change controls are hidden.
            _txtRestoConto.Text = Format(_matriceConti(_idCA).restoConto, "0.00")
            _pbRestoScontrino.Visible = False
            _txtRestoConto.Visible = False
            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Tavolo di appartenenza di un conto"

    Private Function Get_NumeroNomeTavoloByConto(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal idConto As Long) As String
        Dim result As String = ""
        Dim sconn As New SqlConnection

        Try
            sconn.ConnectionString = GestioneDB.CNS
            sconn.Open()

            ' Dim sqlPars(4) declares five slots, indexes 0 to 4: three inputs followed by two
            ' outputs.
            Dim sqlPars(4) As SqlClient.SqlParameter
            sqlPars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            sqlPars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            sqlPars(2) = GestioneDB.GetPar__IN("@NUMEROCONTO", idConto, SqlDbType.BigInt, 0)
            sqlPars(3) = GestioneDB.GetPar_OUT("@NUMEROTAVOLO", "", SqlDbType.NVarChar, 50)
            sqlPars(4) = GestioneDB.GetPar_OUT("@GRUPPOTOUCH", 0, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(sconn, Nothing, "SP_MAP_TOUCH_P_GET_TAVOLO_BY_CONTO", sqlPars, 0)
            result = sqlPars(3).Value.ToString

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(sconn)
        End Try

        Return result
    End Function

    Private Function Get_NumeroGruppoTavoliByConto(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal idConto As Long) As Byte
        Dim result As Byte = 0
        Dim sconn As New SqlConnection

        Try
            sconn.ConnectionString = GestioneDB.CNS
            sconn.Open()

            Dim sqlPars(4) As SqlClient.SqlParameter
            sqlPars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            sqlPars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            sqlPars(2) = GestioneDB.GetPar__IN("@NUMEROCONTO", idConto, SqlDbType.BigInt, 0)
            sqlPars(3) = GestioneDB.GetPar_OUT("@NUMEROTAVOLO", "", SqlDbType.NVarChar, 50)
            sqlPars(4) = GestioneDB.GetPar_OUT("@GRUPPOTOUCH", 0, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(sconn, Nothing, "SP_MAP_TOUCH_P_GET_TAVOLO_BY_CONTO", sqlPars, 0)
            ' The output Object is converted to Byte implicitly. If the output is DBNull, the
            ' conversion throws, the error is shown and 0 is returned.
            result = sqlPars(4).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(sconn)
        End Try

        Return result
    End Function

#End Region

#End Region

#End Region

#Region "Property ed eventi"

#Region "Generali"

    Public Property bloccaModificaConto As Boolean
        Get
            Return _bloccaModificaConto
        End Get
        Set(value As Boolean)
            _bloccaModificaConto = value
        End Set
    End Property

#End Region

#Region "Fidelity"

    Public Property codiceFidelityPassata As String
        Get
            Return _codiceFidelityPassata
        End Get
        Set(value As String)
            _codiceFidelityPassata = value
        End Set
    End Property

    Public Property codiceClienteFidelity As String
        Get
            Return _codiceClienteFidelity
        End Get
        Set(value As String)
            _codiceClienteFidelity = value
        End Set
    End Property

    ''' <summary>
    ''' Only a non-empty name is stored. Storing it also sets the current customer from
    ''' _codiceClienteFidelity, so codiceClienteFidelity must be assigned before this property.
    ''' </summary>
    Public Property denominazioneClienteFidelity As String
        Get
            Return _denominazioneClienteFidelity
        End Get
        Set(value As String)
            If value <> "" Then
                _denominazioneClienteFidelity = value
                SetClienteCorrente(_codiceClienteFidelity, False, False)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the text and shows it at once in _txtArticoliNumber, the same box that
    ''' stringaDisplayGeneral writes to and CaricaDatiContoAttivo clears.
    ''' </summary>
    Public Property stringaDisplayFidelity As String
        Get
            Return _stringaDisplayFidelity
        End Get
        Set(value As String)
            _stringaDisplayFidelity = value
            _txtArticoliNumber.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Shows text in the article display without keeping it, unlike stringaDisplayFidelity, which
    ''' also stores it.
    ''' </summary>
    Public WriteOnly Property stringaDisplayGeneral As String

        Set(value As String)
            _txtArticoliNumber.Text = value
        End Set
    End Property

    ''' <summary>
    ''' This and the fidelity properties below only read and write their backing fields, with no
    ''' side effects.
    ''' </summary>
    Public Property okCardForSell() As Boolean
        Get
            Return _okCardForSell
        End Get
        Set(value As Boolean)
            _okCardForSell = value
        End Set
    End Property

    Public Property stampaFidelity() As Boolean
        Get
            Return _stampaFidelity
        End Get
        Set(value As Boolean)
            _stampaFidelity = value
        End Set
    End Property

    Public Property tipologiaFidelity() As Integer
        Get
            Return _tipologiaFidelity
        End Get
        Set(value As Integer)
            _tipologiaFidelity = value
        End Set
    End Property

    Public Property unitaFidelity() As Integer
        Get
            Return _unitaFidelity
        End Get
        Set(value As Integer)
            _unitaFidelity = value
        End Set
    End Property

    Public Property barcodeFidelity() As String
        Get
            Return _barcodeFidelity
        End Get
        Set(value As String)
            _barcodeFidelity = value
        End Set
    End Property

    Public Property deltaFidelity() As Decimal
        Get
            Return _deltaFidelity
        End Get
        Set(value As Decimal)
            _deltaFidelity = value
        End Set
    End Property

    Public Property CNRimmediato() As Boolean
        Get
            Return _CNRimmediato
        End Get
        Set(value As Boolean)
            _CNRimmediato = value
        End Set
    End Property

    Public Property FAI() As Boolean
        Get
            Return _FAI
        End Get
        Set(value As Boolean)
            _FAI = value
        End Set
    End Property

#End Region

#Region "ZENDERIX"

    ''' <summary>
    ''' Puts a card barcode into the article code box and simulates an Enter key, so the card goes
    ''' through the same handling as a typed or scanned code.
    ''' </summary>
    Public Sub CALLANIA_CARD_INSERITA(barcode As String)
        Try

            _txtCodArticolo.Text = barcode
            ' Nothing is passed as the sender, so the key handler must not depend on it.
            _txtCodArticolo_KeyPress(Nothing, New KeyPressEventArgs(CChar(vbCr)))

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#End Region
#Region "Testina per operazione sotto conto"

    ''' <summary>
    ''' Setting this value runs the fingerprint lookup immediately. Nothing is stored here to read
    ''' back.
    ''' </summary>
    Public WriteOnly Property IDImpronta() As Integer
        Set(ByVal value As Integer)
            impostaFidelityByImpronta(value)
        End Set
    End Property

#End Region

#Region "Gestione impronta biometrica"

    ''' <summary>
    ''' Asks SP_IMPRONTEBIOMETRICHE_SELECT_DATIFIDELITY for the fidelity barcode linked to a
    ''' fingerprint id, sending TOTCONTO as the requested variation. On outcome 0 the barcode is
    ''' entered like a scanned card; outcomes 10 and 20 show a localized notice.
    ''' </summary>
    Private Sub impostaFidelityByImpronta(ByVal IDImpronta As Integer)

        Dim sconn As New SqlConnection
        Dim parNum As Integer

        Try
            sconn.ConnectionString = GestioneDB.CNS

            sconn.Open()

            parNum = 4

            Dim sqlPars(parNum - 1) As SqlClient.SqlParameter

            sqlPars(0) = GestioneDB.GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            sqlPars(1) = GestioneDB.GetPar__IN("@variazioneRichiesta", TOTCONTO, SqlDbType.Float, 0)
            sqlPars(2) = GestioneDB.GetPar_OUT("@barcodeFidelity", "", SqlDbType.NVarChar, 50)
            sqlPars(3) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, 0) '0 = OK - 10 = NON ABILITATO - 20 = NESSUN CONTATORE

            GestioneDB.EseguiSPInTransazione(sconn, Nothing, "SP_IMPRONTEBIOMETRICHE_SELECT_DATIFIDELITY", sqlPars, 0)
            ' A DBNull outcome is treated as no answer: nothing is shown and nothing changes.
            If Not IsDBNull(sqlPars(3).Value) Then

                Dim esito As Integer = Convert.ToInt32(sqlPars(3).Value)

                ' Any outcome other than 0, 10 or 20 passes silently.
                Select Case esito
                    Case 0
                        'verifico il codice fidelity
                        If Not IsDBNull(sqlPars(2).Value) Then
                            '-Isert informations
                            _IDimprontaAssociataFidelity = IDImpronta
                            '-Run Fidelity process
                            _txtCodArticolo.Text = sqlPars(2).Value.ToString
                            ' _IDimprontaAssociataFidelity is set before this simulated Enter, so
                            ' it already holds the fingerprint id while the barcode is processed.
                            ' If the barcode output is DBNull, neither step happens.
                            _txtCodArticolo_KeyPress(Nothing, New KeyPressEventArgs(CChar(vbCr)))

                        End If
                    Case 10
                        Msg.Info(Localizzazione._DG("09050503"), True, 0)
                    Case 20
                        Msg.Info(Localizzazione._DG("09050505"), True, 0)
                End Select


            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(sconn)

        End Try

    End Sub

#End Region

End Class
