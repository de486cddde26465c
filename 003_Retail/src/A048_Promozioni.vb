''' <summary>
''' Edits one promotion, meaning a header row of PROMOZIONI plus an optional product list in
''' PROMOZIONI_PRODOTTI, in a Windows Forms window that runs either standalone or as an MDI child.
''' The header is held in _JOLLY and the list in _SUBJOLLYmat. User events change those two in
''' memory; AGGIORNA_DATI and AggiornaDataGridViewElenco copy them back onto the controls, and
''' EvidenziaTipoPromozione shows only the controls the current TIPO needs. Insert/update and delete
''' first copy the free-text fields in, then validate, then write header and list inside one SQL
''' transaction, and afterwards the form starts over on a blank record. Modal helpers (search,
''' numeric keypad, date selector) hand their results back through event handlers or buffer fields,
''' which the caller reads once ShowDialog returns.
''' </summary>
Public Class A048_Promozioni
    Private Const NOMEFORM As String = "A048_Promozioni"
    Private Const MSGPREFX As String = "????"

    ''' <summary>
    ''' Rescaling helper built in the constructor from the 1024x768 reference and the W1/H1 design
    ''' size; Me_FormClosed disposes it and sets it to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra title and border offsets added to the rescale margins when the form is hosted in an
    ''' MDI container. Decimal Nothing is 0, and the constructor forces both to 0 when no container
    ''' is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private Const _tableName As String = "PROMOZIONI"
    ''' <summary>
    ''' Header record of the promotion being edited. An ID that trims to empty marks a promotion not
    ''' yet inserted. That decides insert versus update on save, the INSERISCI/AGGIORNA caption and
    ''' whether Elimina is shown.
    ''' </summary>
    Private _JOLLY As New Queen(_tableName, "")

    Private Const _tableNameELENCO As String = "PROMOZIONI_PRODOTTI"
    ''' <summary>
    ''' List rows of the promotion; Nothing when it has none. Removing a row only sets
    ''' LOGICALDELETED, so every loop over this array skips flagged elements, and the whole array,
    ''' flagged ones included, is passed to Queen.SyncMatrix on save.
    ''' </summary>
    Private _SUBJOLLYmat() As Queen = Nothing

    ''' <summary>
    ''' Depth counter for AGGIORNA_DATI. While it is above zero, _rdbValidita_CheckedChanged ignores
    ''' the CheckedChanged events raised by AGGIORNA_DATI setting the radio buttons itself.
    ''' </summary>
    Private AGGIORNA_DATI_Calls As Integer = 0
    ''' <summary>
    ''' Result slot for the date selector. No code in this class ever sets it to True; the date
    ''' handlers only reset it to False before ShowDialog and read it afterwards, so the value is
    ''' written from outside this class.
    ''' </summary>
    Public _BufferRicevuto As Boolean = False
    Public _BufferData As DateTime = Now.Date

    ''' <summary>
    ''' The ones digit is the scope (1 all, 2 single product, 3 brand, 4 category, 5 list) and the
    ''' tens digit 0 or 1 picks an absolute or a percentage discount, so the handlers switch family
    ''' by adding or subtracting 10. No handler here selects 21 to 25, and EvidenziaTipoPromozione
    ''' has no case for them, so such a type leaves every scope button gray.
    ''' </summary>
    Private Enum TipologiaPromozione
        ScontoSuTutti = 1
        ScontoSuSingolo = 2
        ScontoSuMarca = 3
        ScontoSuCategoria = 4
        ScontoSuElenco = 5
        ScontoPercentualeSuTutti = 11
        ScontoPercentualeSuSingolo = 12
        ScontoPercentualeSuMarca = 13
        ScontoPercentualeSuCategoria = 14
        ScontoPercentualeSuElenco = 15
        OffertaXperYSuTutti = 21
        OffertaXperYSuSingolo = 22
        OffertaXperYSuMarca = 23
        OffertaXperYSuCategoria = 24
        OffertaXperYSuElenco = 25
    End Enum

    Public Sub New(chiamante As Object, contenitoreMDI As System.Windows.Forms.Form, offsetMDIX As Decimal, offsetMDIY As Decimal)
        Try
            'assegnazione variabili obbligatoria
            Call Me.InitializeComponent()
            ' These fields are stored before the layout block because it reads _contenitoreMDI and
            ' may zero the offsets.
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            'CARICAMENTO PARAMETRI FORM (proporzionale a 1024 x 768), non proporzionale 28
            Dim W1 As Integer = 838
            Dim H1 As Integer = 625
            ' Centers the form in the 1024x768 reference: X1 = CInt((1024 - 838) / 2) = 93, and Y1
            ' = CInt(71.5) = 72, because CInt rounds halves to the even number.
            Dim X1 As Integer = CInt((1024 - W1) / 2)
            Dim Y1 As Integer = CInt((768 - H1) / 2)
            With Me
                .Width = W1
                .Height = H1
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                ' Inside an MDI container the form sits at the container's origin; standalone it
                ' uses the centered position.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(X1, Y1)
                End If
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets are cleared here, so the rescale call below
                    ' adds no MDI margins.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'RIDIMENSIONAMENTO FORM
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, W1, H1)

            'INIZIALIZZA GRAFICA
            Call CaricaImmagini()

            'INIZIALIZZA GRAFICA
            Call CaricaTesti()

            'ATTIVAZIONE FORM
            If Libreria_Impostazioni._VG_errMode = 144 Then

            End If

            'AGGIORNA DATI FORM
            Call Me.AGGIORNA_DATI()
            ' AGGIORNA_DATI has already filled the name box, so sending END moves the caret to the
            ' end of the loaded text.
            Me._txtDenominazione.Focus()
            SendKeys.Send("{END}")

        Catch ex As Exception
            ' Every handler in this class catches its own exceptions and reports them through
            ' Msg.Err, so nothing propagates out of an event handler into Windows Forms.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            'IMMAGINI GRAFICA
            With Me

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            'TITOLI DEI CONTROLLI
            With Me

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which disposes the rescale helper.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            'CHIUSURA FORM
            Me.Close()
            Exit Sub
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        Try
            'RIPRISTINO GRAFICA

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            'PER SICUREZZA
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'DISTRUTTORE OBBLIGATORIO
            Call _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result from Clean_GC becomes an exception so that it is reported by the
            ' Catch below like any other error.
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the whole in-memory state (the _JOLLY header and the _SUBJOLLYmat list) onto the
    ''' controls. It runs after construction, after save, delete or reset, and after a promotion is
    ''' loaded from the search. It only reads the records, apart from filling defaults on a
    ''' brand-new one.
    ''' </summary>
    Private Sub AGGIORNA_DATI()
        AGGIORNA_DATI_Calls += 1

        Try
            'PER SICUREZZA
            With Me
                ' Defaults are applied only when the header is new and no list exists yet, so list
                ' rows already added to an unsaved promotion are never followed by a type reset. A
                ' new record starts as type 1, active, always valid, dated today, with zero
                ' values.
                If ._JOLLY.ID.Trim = "" AndAlso IsNothing(_SUBJOLLYmat) Then
                    ._JOLLY.Item("TIPO") = 1
                    ._JOLLY.Item("ATTIVA") = True
                    ._JOLLY.Item("SEMPRE") = True
                    ._JOLLY.Item("DAL") = Now.Date
                    ._JOLLY.Item("AL") = Now.Date
                    ._JOLLY.Item("RISERVATA") = False
                    ._JOLLY.Item("CODENTITATIPO") = ""
                    ._JOLLY.Item("VALORE1") = 0
                    ._JOLLY.Item("VALORE2") = 0
                End If

                ._lblID.Text = ._JOLLY.ID
                ._txtDenominazione.Text = ._JOLLY.Item("DENOMINAZIONE")
                ._txtNote.Text = ._JOLLY.Item("NOTE")
                ._chkAttiva.Checked = ._JOLLY.Item("ATTIVA")
                ._chkRiservata.Checked = ._JOLLY.Item("RISERVATA")
                ' An always-valid promotion disables and blanks the two date labels; otherwise
                ' they show DAL and AL through GetDataStandard. _rdbValidita_CheckedChanged
                ' repeats the same logic for user clicks.
                If ._JOLLY.Item("SEMPRE") Then
                    _rdbSempre.Checked = True
                    _lblDataDal.Enabled = False
                    _lblDataAl.Enabled = False
                    _lblDataDal.Text = ""
                    _lblDataAl.Text = ""
                Else
                    _rdbDalAl.Checked = True
                    _lblDataDal.Enabled = True
                    _lblDataAl.Enabled = True
                    _lblDataDal.Text = GetDataStandard(._JOLLY.Item("DAL"), 0)
                    _lblDataAl.Text = GetDataStandard(._JOLLY.Item("AL"), 0)
                End If
                Call .EvidenziaTipoPromozione(._JOLLY.Item("TIPO"))
                ._lblValore.Text = stdFRM(._JOLLY.Item("VALORE1"))
                ' Types 11 to 15 are percentages, so the value gets a " %" suffix. For example,
                ' VALORE1 10 with TIPO 13 shows the stdFRM text of 10 followed by " %".
                Select Case ._JOLLY.Item("TIPO")
                    Case 11, 12, 13, 14, 15 : ._lblValore.Text &= " %"
                End Select
                ' Each of these lookups opens its own connection and queries by CODENTITATIPO.
                ' List types 5 and 15 take no entity label because their products are shown in the
                ' grid instead.
                Select Case ._JOLLY.Item("TIPO")
                    Case 2, 12
                        ._lblProdotto.Text = .PRODOTTO_GET_DENOMINAZIONE(._JOLLY.Item("CODENTITATIPO"))
                    Case 3, 13
                        ._lblMarca.Text = .MARCA_GET_DENOMINAZIONE(._JOLLY.Item("CODENTITATIPO"))
                    Case 4, 14
                        ._lblCategoria.Text = .CATEGORIA_GET_DENOMINAZIONE(._JOLLY.Item("CODENTITATIPO"))
                    Case 5, 15

                End Select
                Call .AggiornaDataGridViewElenco()

                ' The caption and the visibility of Elimina follow whether the header already has
                ' an ID.
                If ._JOLLY.ID.Trim = "" Then
                    ._btnInserisciAggiorna.Text = "INSERISCI"
                    ._btnElimina.Visible = False
                Else
                    ._btnInserisciAggiorna.Text = "AGGIORNA"
                    ._btnElimina.Visible = True
                End If
            End With

            Exit Sub
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Decrementing in Finally returns the counter to zero even when an exception is
            ' thrown; otherwise the validity radio handler would stay muted for the rest of the
            ' session.
            AGGIORNA_DATI_Calls -= 1
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from _SUBJOLLYmat, one row per element not flagged as deleted. The
    ''' columns are ID, product name, list price, discount, unit (% or blank), discounted price and
    ''' an X. _dgvElenco_CellMouseClickDoubleClick relies on that order by index (3 to 6) and by the
    ''' names Column0, Column2 and Column5.
    ''' </summary>
    Private Sub AggiornaDataGridViewElenco()
        Try
            Dim CODPRODOTTO As String
            Dim PRODOTTO As String
            Dim PREZZONOSCONTO As String
            Dim PREZZONOSCONTOD As Decimal
            Dim SCONTO As String
            Dim SCONTOD As Decimal
            Dim PERCENTUALE As Boolean
            Dim UMPERCENTUALE As String
            Dim PREZZOOFFERTA As String
            Dim ELIMINA As String

            Call _dgvElenco.Rows.Clear()
            If Not IsNothing(_SUBJOLLYmat) Then
                For I As Integer = 0 To UBound(_SUBJOLLYmat)
                    If Not _SUBJOLLYmat(I).LOGICALDELETED Then
                        ' The first cell holds the element's own ID, not its CODPRODOTTO. That ID
                        ' is what the click handler uses to find the element again.
                        CODPRODOTTO = _SUBJOLLYmat(I).ID
                        PRODOTTO = PRODOTTO_GET_DENOMINAZIONE(_SUBJOLLYmat(I).Item("CODPRODOTTO"))
                        ' Every refresh costs two database round trips per visible row: the name
                        ' lookup and the stored-procedure price for list "L1".
                        PREZZONOSCONTOD = PROMOZIONI_GET_PREZZO_PRODOTTO(_SUBJOLLYmat(I).Item("CODPRODOTTO"), "L1")
                        PREZZONOSCONTO = stdFRM(PREZZONOSCONTOD)
                        SCONTOD = _SUBJOLLYmat(I).Item("VALORE1")
                        SCONTO = stdFRM(SCONTOD)
                        ' Only types 11 to 20 count as percentages, so a row of type 15 shows "%"
                        ' and a row of type 5 shows nothing.
                        PERCENTUALE = _SUBJOLLYmat(I).Item("TIPO") > 10 And _SUBJOLLYmat(I).Item("TIPO") <= 20
                        UMPERCENTUALE = IIf(PERCENTUALE, "%", "")
                        PREZZOOFFERTA = stdFRM(GetPrezzoScontato(PREZZONOSCONTOD, SCONTOD, PERCENTUALE))
                        ELIMINA = "X"
                        Call _dgvElenco.Rows.Add({CODPRODOTTO, PRODOTTO, PREZZONOSCONTO, SCONTO, UMPERCENTUALE, PREZZOOFFERTA, ELIMINA})
                    End If
                Next
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies an absolute or percentage discount and rounds with stdRND. For a price of 10, an
    ''' absolute discount of 3 gives 7, and 20 percent gives 10 - (10 * 20) / 100 = 8. A price of
    ''' zero or less, or any exception, returns 0, which is Nothing for a Decimal.
    ''' </summary>
    Private Function GetPrezzoScontato(prezzoIniziale As Decimal, sconto As Decimal, percentuale As Boolean) As Decimal
        GetPrezzoScontato = Nothing
        Try
            If prezzoIniziale > 0 Then
                If Not percentuale Then
                    GetPrezzoScontato = prezzoIniziale - sconto
                Else
                    GetPrezzoScontato = prezzoIniziale - ((prezzoIniziale * sconto) / 100)
                End If
                ' A discount larger than the price, such as 12 off 10, gives -2 and is clamped to
                ' 0 before rounding.
                If GetPrezzoScontato < 0 Then GetPrezzoScontato = Nothing
                GetPrezzoScontato = stdRND(GetPrezzoScontato)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            GetPrezzoScontato = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies only the name, notes and the two check boxes into the header. Type, value, dates,
    ''' validity and CODENTITATIPO are written straight into _JOLLY by their own handlers. It must
    ''' run before CONTROLLO_DATI, which reads _JOLLY.
    ''' </summary>
    Private Sub INNESTO_DATI()
        Try
            With Me
                ._JOLLY.Item("DENOMINAZIONE") = ._txtDenominazione.Text
                ._JOLLY.Item("NOTE") = ._txtNote.Text
                ._JOLLY.Item("ATTIVA") = ._chkAttiva.Checked
                ._JOLLY.Item("RISERVATA") = ._chkRiservata.Checked
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the header before any database write. It shows a message for the first problem
    ''' found and returns False; when nothing is found it keeps the initial True.
    ''' </summary>
    Private Function CONTROLLO_DATI() As Boolean
        CONTROLLO_DATI = True
        Try
            'verifica che sia valorizzato il campo DENOMINAZIONE
            If Me._txtDenominazione.Text.Trim = "" Then
                ' Blank or all-space names are rejected, and focus returns to the name box.
                Call Msg.Info("Inserire una DENOMINAZIONE valida.", True)
                Me._txtDenominazione.Focus()
                Return False
            End If

            'verifica dello sconto
            If Me._JOLLY.Item("VALORE1") = 0 AndAlso Me._JOLLY.Item("TIPO") <> 5 AndAlso Me._JOLLY.Item("TIPO") <> 15 Then
                ' List types 5 and 15 are exempt because each list row carries its own VALORE1.
                ' Every other type, including type 1, needs a nonzero header value.
                Call Msg.Info("Il valore dello SCONTO non può essere 0.", True)
                Return False
            End If

            'verifica appropriatezza promo-prodotto
            Select Case Me._JOLLY.Item("TIPO")
                ' Single, brand and category scopes are checked through the text of their labels.
                ' The label is filled together with CODENTITATIPO by the search result handler and
                ' cleared with it by the scope buttons.
                Case 2, 12
                    If Me._lblProdotto.Text.Trim = "" Then
                        Call Msg.Info("Selezionare un PRODOTTO per la promozione.", True)
                        Return False
                    End If
                Case 3, 13
                    If Me._lblMarca.Text.Trim = "" Then
                        Call Msg.Info("Selezionare un MARCA per la promozione.", True)
                        Return False
                    End If
                Case 4, 14
                    If Me._lblCategoria.Text.Trim = "" Then
                        Call Msg.Info("Selezionare una CATEGORIA per la promozione.", True)
                        Return False
                    End If
                ' The grid holds only rows not flagged as deleted, so a list whose products were
                ' all removed fails here.
                Case 5, 15
                    'PROMOZIONE SU ELENCO
                    If Me._dgvElenco.Rows.Count = 0 Then
                        Call Msg.Info("Selezionare almeno un PRODOTTO per la promozione.", True)
                        Return False
                    End If
            End Select
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    Private Sub _btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Save. The order is: copy fields, validate, then write inside one ReadUncommitted
    ''' transaction. Any failure rolls back and rethrows to the outer Catch, which skips the reset
    ''' lines, so the user's edits stay on screen.
    ''' </summary>
    Private Sub _btnInserisciAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisciAggiorna.Click
        Try
            Call INNESTO_DATI()
            If Not CONTROLLO_DATI() Then Exit Sub

            Dim CNT As New SqlClient.SqlConnection
            Dim TRN As SqlClient.SqlTransaction = Nothing
            Try
                CNT.ConnectionString = GestioneDB.CNS(0)
                CNT.Open()
                TRN = CNT.BeginTransaction(IsolationLevel.ReadUncommitted)

                ' A header without an ID is inserted. Its list rows were created with that blank
                ' ID in IDPROMOZIONE, so they are rewritten with the ID read after Insert_DB
                ' before the list is synchronized. This is why the insert must come first.
                If Me._JOLLY.ID.Trim = "" Then
                    Call Me._JOLLY.Insert_DB(CNT, TRN)
                    Call Queen.UpdateFieldMatrix(Me._SUBJOLLYmat, "IDPROMOZIONE", Me._JOLLY.ID, CNT, TRN)
                Else
                    Call Me._JOLLY.Update_DB(CNT, TRN)
                End If
                Call Queen.SyncMatrix(_SUBJOLLYmat, CNT, TRN)
                ' The commit happens only after the header and the whole list have gone through
                ' without an exception.
                TRN.Commit()

            Catch ex As Exception
                ' TRN is still Nothing if the connection or BeginTransaction failed, hence the
                ' check before rolling back.
                If Not IsNothing(TRN) Then TRN.Rollback()
                Throw ex
            Finally
                Call GestioneDB.KillConn(CNT)
            End Try

            ' After a successful save the form starts over on a blank PROMOZIONI record with no
            ' list, and AGGIORNA_DATI then applies the new-record defaults.
            Me._JOLLY = Nothing
            Me._SUBJOLLYmat = Nothing
            Me._JOLLY = New Queen(_tableName, "")

            Call Me.AGGIORNA_DATI()
            _txtDenominazione.Focus()
            SendKeys.Send("{END}")
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Delete. After confirmation, the list rows are flagged deleted and written through the same
    ''' insert-or-update and SyncMatrix path as a save. The PROMOZIONI_CLIENTI rows linked to the
    ''' promotion are removed next, and the header is deleted last, all in one transaction.
    ''' </summary>
    Private Sub _btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnElimina.Click
        Try
            If Not Msg.Question("Eliminare la promozione?", True) Then Exit Sub

            Dim CNT As New SqlClient.SqlConnection
            Dim TRN As SqlClient.SqlTransaction = Nothing
            Try
                CNT.ConnectionString = GestioneDB.CNS(0)
                CNT.Open()
                TRN = CNT.BeginTransaction(IsolationLevel.ReadUncommitted)

                'invalidazione matrice elenchi
                If Not IsNothing(Me._SUBJOLLYmat) Then
                    ' Flagging every element lets the single Queen.SyncMatrix call below handle
                    ' the list rows.
                    For I As Integer = 0 To UBound(Me._SUBJOLLYmat)
                        Me._SUBJOLLYmat(I).LOGICALDELETED = True
                    Next
                End If

                If Me._JOLLY.ID.Trim = "" Then
                    Call Me._JOLLY.Insert_DB(CNT, TRN)
                    Call Queen.UpdateFieldMatrix(Me._SUBJOLLYmat, "IDPROMOZIONE", Me._JOLLY.ID, CNT, TRN)
                Else
                    Call Me._JOLLY.Update_DB(CNT, TRN)
                End If
                Call Queen.SyncMatrix(_SUBJOLLYmat, CNT, TRN)

                'eliminazione promo riservata associata a promozione da eliminare (se presente) 
                If Me._JOLLY.ID.Trim <> "" Then
                    ' A parameterized command removes the PROMOZIONI_CLIENTI rows for this
                    ' IDPROMOZIONE before Delete_DB removes the header, inside the same
                    ' transaction.
                    Dim sSQL As String = "DELETE FROM PROMOZIONI_CLIENTI WHERE IDPROMOZIONE = @IDPROMOZIONE;"
                    Using CMD As New SqlClient.SqlCommand(sSQL, CNT, TRN)
                        Call CMD.Parameters.AddWithValue("@IDPROMOZIONE", Me._JOLLY.ID)
                        Call CMD.ExecuteNonQuery()
                    End Using
                End If

                'eliminazione promozione
                Call Me._JOLLY.Delete_DB(CNT, TRN)
                TRN.Commit()

            Catch ex As Exception
                TRN.Rollback()
                Throw ex
            Finally
                Call GestioneDB.KillConn(CNT)
            End Try

            Me._JOLLY = Nothing
            Me._SUBJOLLYmat = Nothing
            Me._JOLLY = New Queen(_tableName, "")

            Call Me.AGGIORNA_DATI()
            _txtDenominazione.Focus()
            SendKeys.Send("{END}")
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Discards every unsaved change after confirmation by replacing both records, exactly as after
    ''' a save.
    ''' </summary>
    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            If Not Msg.Question("Cancellare tutti i dati?", True) Then Exit Sub
            Me._JOLLY = Nothing
            Me._SUBJOLLYmat = Nothing
            Me._JOLLY = New Queen(_tableName, "")
            Call Me.AGGIORNA_DATI()
            _txtDenominazione.Focus()
            SendKeys.Send("{END}")
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Only _rdbSempre is handled. Choosing the date-range option unchecks it, so the Else branch
    ''' covers that case. Checking it stores SEMPRE True and blanks the date labels; otherwise the
    ''' labels are enabled and show the stored DAL and AL.
    ''' </summary>
    Private Sub _rdbValidita_CheckedChanged(sender As Object, e As System.EventArgs) Handles _rdbSempre.CheckedChanged
        Try
            ' Returns early while AGGIORNA_DATI is setting the radio buttons, so loading a record
            ' never writes SEMPRE back into it.
            If AGGIORNA_DATI_Calls > 0 Then Exit Sub

            With Me
                If ._rdbSempre.Checked Then
                    _JOLLY.Item("SEMPRE") = True
                    _lblDataDal.Enabled = False
                    _lblDataAl.Enabled = False
                    _lblDataDal.Text = ""
                    _lblDataAl.Text = ""
                Else
                    _JOLLY.Item("SEMPRE") = False
                    _lblDataDal.Enabled = True
                    _lblDataAl.Enabled = True
                    _lblDataDal.Text = GetDataStandard(._JOLLY.Item("DAL"), 0)
                    _lblDataAl.Text = GetDataStandard(._JOLLY.Item("AL"), 0)
                End If
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' La validità di una promozione va a giorni interi: della data scelta sul calendario resta
    ''' il solo giorno (come il Now.Date di una promozione nuova).
    ''' </summary>
    Private Function RoundData(ByVal data As DateTime) As DateTime
        Return data.Date
    End Function

    ''' <summary>
    ''' Opens the date selector preset to the current start date. Because _BufferRicevuto is cleared
    ''' first, closing the selector without a choice leaves DAL unchanged.
    ''' </summary>
    Private Sub _lblDataDal_Click(sender As Object, e As System.EventArgs) Handles _lblDataDal.Click
        Try
            'azzeramento buffer data
            Me._BufferRicevuto = False

            'imposta una data di default per il calendario pari alla validità attuale
            Dim selectedDate As New V025_CommonDataSelector(Me, Nothing, Nothing, Nothing, Me._JOLLY.Item("DAL"))
            selectedDate.ShowDialog(Me)

            'se è stato scelto un valore, aggiorna la data di inizio validità
            If Me._BufferRicevuto Then
                Me._JOLLY.Item("DAL") = RoundData(Me._BufferData)
                Me._lblDataDal.Text = GetDataStandard(Me._JOLLY.Item("DAL"), 0)
                ' Keeps DAL no later than AL by pushing the end forward. With AL on the 10th,
                ' picking the 15th as DAL moves AL to the 15th as well.
                If Me._JOLLY.Item("DAL") > Me._JOLLY.Item("AL") Then
                    Me._JOLLY.Item("AL") = Me._JOLLY.Item("DAL")
                    Me._lblDataAl.Text = GetDataStandard(Me._JOLLY.Item("AL"), 0)
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as _lblDataDal_Click, for the end date.
    ''' </summary>
    Private Sub _lblDataAl_Click(sender As Object, e As System.EventArgs) Handles _lblDataAl.Click
        Try
            'azzeramento buffer data
            Me._BufferRicevuto = False

            'imposta una data di default per il calendario pari alla validità attuale
            Dim selectedDate As New V025_CommonDataSelector(Me, Nothing, Nothing, Nothing, Me._JOLLY.Item("AL"))
            selectedDate.ShowDialog(Me)

            'se è stato scelto un valore, aggiorna la data di fine validità
            If Me._BufferRicevuto Then
                Me._JOLLY.Item("AL") = RoundData(Me._BufferData)
                Me._lblDataAl.Text = GetDataStandard(Me._JOLLY.Item("AL"), 0)
                ' Keeps AL no earlier than DAL by pulling the start back. With DAL on the 10th,
                ' picking the 5th as AL moves DAL to the 5th.
                If Me._JOLLY.Item("AL") < Me._JOLLY.Item("DAL") Then
                    Me._JOLLY.Item("DAL") = Me._JOLLY.Item("AL")
                    Me._lblDataDal.Text = GetDataStandard(Me._JOLLY.Item("DAL"), 0)
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Scope buttons: each one clears CODENTITATIPO and every entity label, then keeps the absolute
    ''' or percentage family of the current type. Here, type 4 becomes 1 and type 14 becomes 11. A
    ''' type outside 1 to 5 and 11 to 15 is left as it is, and the highlighting is not refreshed.
    ''' </summary>
    Private Sub _btnSuTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuTutti.Click
        Try
            With Me
                ._JOLLY.Item("CODENTITATIPO") = ""
                ._lblProdotto.Text = ""
                ._lblMarca.Text = ""
                ._lblCategoria.Text = ""
                ._txtElenco.Text = ""
                Select Case ._JOLLY.Item("TIPO")
                    Case 1, 2, 3, 4, 5
                        ._JOLLY.Item("TIPO") = 1
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoSuTutti)
                    Case 11, 12, 13, 14, 15
                        ._JOLLY.Item("TIPO") = 11
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoPercentualeSuTutti)
                End Select
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for a single product: 1 to 5 becomes 2 and 11 to 15 becomes 12. The product is
    ''' then chosen through _lblProdotto.
    ''' </summary>
    Private Sub _btnSuSingolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuSingolo.Click
        Try
            With Me
                ._JOLLY.Item("CODENTITATIPO") = ""
                ._lblProdotto.Text = ""
                ._lblMarca.Text = ""
                ._lblCategoria.Text = ""
                ._txtElenco.Text = ""
                Select Case ._JOLLY.Item("TIPO")
                    Case 1, 2, 3, 4, 5
                        ._JOLLY.Item("TIPO") = 2
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoSuSingolo)
                    Case 11, 12, 13, 14, 15
                        ._JOLLY.Item("TIPO") = 12
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoPercentualeSuSingolo)
                End Select
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for a brand: 1 to 5 becomes 3 and 11 to 15 becomes 13.
    ''' </summary>
    Private Sub _btnSuMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuMarca.Click
        Try
            With Me
                ._JOLLY.Item("CODENTITATIPO") = ""
                ._lblProdotto.Text = ""
                ._lblMarca.Text = ""
                ._lblCategoria.Text = ""
                ._txtElenco.Text = ""
                Select Case ._JOLLY.Item("TIPO")
                    Case 1, 2, 3, 4, 5
                        ._JOLLY.Item("TIPO") = 3
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoSuMarca)
                    Case 11, 12, 13, 14, 15
                        ._JOLLY.Item("TIPO") = 13
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoPercentualeSuMarca)
                End Select
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for a category: 1 to 5 becomes 4 and 11 to 15 becomes 14.
    ''' </summary>
    Private Sub _btnSuCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuCategoria.Click
        Try
            With Me
                ._JOLLY.Item("CODENTITATIPO") = ""
                ._lblProdotto.Text = ""
                ._lblMarca.Text = ""
                ._lblCategoria.Text = ""
                ._txtElenco.Text = ""
                Select Case ._JOLLY.Item("TIPO")
                    Case 1, 2, 3, 4, 5
                        ._JOLLY.Item("TIPO") = 4
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoSuCategoria)
                    Case 11, 12, 13, 14, 15
                        ._JOLLY.Item("TIPO") = 14
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoPercentualeSuCategoria)
                End Select
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Switching to a list also zeroes the header value. Each row carries its own value, and new
    ''' rows copy the header's TIPO and VALORE1, so they start as absolute discounts of 0.
    ''' </summary>
    Private Sub _btnSuElenco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuElenco.Click
        Try
            With Me
                ._JOLLY.Item("CODENTITATIPO") = ""
                ._lblProdotto.Text = ""
                ._lblMarca.Text = ""
                ._lblCategoria.Text = ""
                ._txtElenco.Text = ""
                ._JOLLY.Item("VALORE1") = 0 'X-FATTORE
                ._lblValore.Text = stdFRM(0) 'X-FATTORE
                ' Setting TIPO to 1 first means the Select below always lands on the absolute list
                ' type 5; the percentage can then be chosen per row in the grid.
                ._JOLLY.Item("TIPO") = 1  'X-FATTORE
                Select Case ._JOLLY.Item("TIPO")
                    Case 1, 2, 3, 4, 5
                        ._JOLLY.Item("TIPO") = 5
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoSuElenco)
                    Case 11, 12, 13, 14, 15
                        ._JOLLY.Item("TIPO") = 15
                        .EvidenziaTipoPromozione(TipologiaPromozione.ScontoPercentualeSuElenco)
                End Select
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves a percentage type to its absolute twin, so 13 becomes 3. Types already absolute keep
    ''' their type, and the value label is reformatted either way, without the " %" suffix once the
    ''' type is absolute.
    ''' </summary>
    Private Sub _btnScontoAssoluto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnScontoAssoluto.Click
        Try
            With Me
                Select Case ._JOLLY.Item("TIPO")
                    Case 11, 12, 13, 14, 15
                        ._JOLLY.Item("TIPO") -= 10
                        .EvidenziaTipoPromozione(._JOLLY.Item("TIPO"))
                End Select
                ._lblValore.Text = stdFRM(._JOLLY.Item("VALORE1"))
                Select Case ._JOLLY.Item("TIPO")
                    Case 11, 12, 13, 14, 15 : ._lblValore.Text &= " %"
                End Select
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves an absolute type to its percentage twin, so 3 becomes 13, and redraws the value label
    ''' with the " %" suffix.
    ''' </summary>
    Private Sub _btnScontoPercentuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnScontoPercentuale.Click
        Try
            With Me
                Select Case ._JOLLY.Item("TIPO")
                    Case 1, 2, 3, 4, 5
                        ._JOLLY.Item("TIPO") += 10
                        .EvidenziaTipoPromozione(._JOLLY.Item("TIPO"))
                End Select
                ._lblValore.Text = stdFRM(._JOLLY.Item("VALORE1"))
                Select Case ._JOLLY.Item("TIPO")
                    Case 11, 12, 13, 14, 15 : ._lblValore.Text &= " %"
                End Select
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' First resets every scope and discount-kind control to gray or hidden, then lights the scope
    ''' button blue and the discount-kind button green. It also shows the arrow and the entity label
    ''' or list controls for that scope. Because everything is reset first, callers can pass any
    ''' type without clearing the previous state.
    ''' </summary>
    Private Sub EvidenziaTipoPromozione(tipoPromozione As TipologiaPromozione)
        Try
            'spegnimento tutti i pulsanti
            _btnSuTutti.BackColor = Color.DarkGray
            _btnSuSingolo.BackColor = Color.DarkGray
            _btnSuMarca.BackColor = Color.DarkGray
            _btnSuCategoria.BackColor = Color.DarkGray
            _btnSuElenco.BackColor = Color.DarkGray
            _btnScontoAssoluto.BackColor = Color.DarkGray
            _btnScontoPercentuale.BackColor = Color.DarkGray
            _lblFrecciaSingolo.Visible = False
            _lblFrecciaMarca.Visible = False
            _lblFrecciaCategoria.Visible = False
            _lblFrecciaElenco.Visible = False
            _lblProdotto.Visible = False
            _lblMarca.Visible = False
            _lblCategoria.Visible = False
            _txtElenco.Visible = False
            _dgvElenco.Visible = False
            _btnScontoAssoluto.Visible = True
            _btnScontoPercentuale.Visible = True
            _lblFrecciaTipoSconto.Visible = True
            _lblValore.Visible = True

            'accensione parziale in base alla tipologia
            Select Case tipoPromozione
                Case TipologiaPromozione.ScontoSuTutti
                    _btnSuTutti.BackColor = Color.Blue
                    _btnScontoAssoluto.BackColor = Color.Green

                Case TipologiaPromozione.ScontoSuSingolo
                    _btnSuSingolo.BackColor = Color.Blue
                    _btnScontoAssoluto.BackColor = Color.Green
                    _lblFrecciaSingolo.Visible = True
                    _lblProdotto.Visible = True

                Case TipologiaPromozione.ScontoSuMarca
                    _btnSuMarca.BackColor = Color.Blue
                    _btnScontoAssoluto.BackColor = Color.Green
                    _lblFrecciaMarca.Visible = True
                    _lblMarca.Visible = True

                Case TipologiaPromozione.ScontoSuCategoria
                    _btnSuCategoria.BackColor = Color.Blue
                    _btnScontoAssoluto.BackColor = Color.Green
                    _lblFrecciaCategoria.Visible = True
                    _lblCategoria.Visible = True

                ' List scopes hide the discount-kind buttons and the header value, because every
                ' row has its own type and value. Focus goes to the barcode box so products can be
                ' scanned at once.
                Case TipologiaPromozione.ScontoSuElenco
                    _btnSuElenco.BackColor = Color.Blue
                    _btnScontoAssoluto.BackColor = Color.Green
                    _lblFrecciaElenco.Visible = True
                    _txtElenco.Visible = True
                    _dgvElenco.Visible = True
                    _txtElenco.Focus()
                    _btnScontoAssoluto.Visible = False
                    _btnScontoPercentuale.Visible = False
                    _lblFrecciaTipoSconto.Visible = False
                    _lblValore.Visible = False

                Case TipologiaPromozione.ScontoPercentualeSuTutti
                    _btnSuTutti.BackColor = Color.Blue
                    _btnScontoPercentuale.BackColor = Color.Green

                Case TipologiaPromozione.ScontoPercentualeSuSingolo
                    _btnSuSingolo.BackColor = Color.Blue
                    _btnScontoPercentuale.BackColor = Color.Green
                    _lblFrecciaSingolo.Visible = True
                    _lblProdotto.Visible = True

                Case TipologiaPromozione.ScontoPercentualeSuMarca
                    _btnSuMarca.BackColor = Color.Blue
                    _btnScontoPercentuale.BackColor = Color.Green
                    _lblFrecciaMarca.Visible = True
                    _lblMarca.Visible = True

                Case TipologiaPromozione.ScontoPercentualeSuCategoria
                    _btnSuCategoria.BackColor = Color.Blue
                    _btnScontoPercentuale.BackColor = Color.Green
                    _lblFrecciaCategoria.Visible = True
                    _lblCategoria.Visible = True

                Case TipologiaPromozione.ScontoPercentualeSuElenco
                    _btnSuElenco.BackColor = Color.Blue
                    _btnScontoPercentuale.BackColor = Color.Green
                    _lblFrecciaElenco.Visible = True
                    _txtElenco.Visible = True
                    _dgvElenco.Visible = True
                    _txtElenco.Focus()
                    _btnScontoAssoluto.Visible = False
                    _btnScontoPercentuale.Visible = False
                    _lblFrecciaTipoSconto.Visible = False
                    _lblValore.Visible = False

            End Select

        Catch ex As Exception
            ' Unlike the other methods, errors are rethrown so that the calling handler's Catch
            ' reports them.
            Throw ex
        End Try
    End Sub

#Region "FUNZIONI PRODOTTO"
    'restituisce la denominazione di un prodotto (articolo o confezione) a partire dal relativo codice
    Private Function PRODOTTO_GET_DENOMINAZIONE(codice As String) As String
        ' Looks the code up first among articles and then among CONFEZIONI with UNION ALL.
        ' ExecuteScalar returns the first column of the first row. No row gives Nothing and thus
        ' "", and a blank code returns "" without opening a connection.
        PRODOTTO_GET_DENOMINAZIONE = ""
        Dim CNT As New SqlClient.SqlConnection
        Try
            If codice.Trim = "" Then GoTo EH
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()
            ' One @CODICE parameter is used in both halves of the union; ISNULL turns a null name
            ' into ''.
            Dim sSQL As String = "SELECT TOP(1) ISNULL(ANAARTICOLI.DENOMINAZIONE,'') FROM ANAARTICOLI WHERE ANAARTICOLI.CODARTICOLO = @CODICE UNION ALL SELECT TOP(1) ISNULL(CONFEZIONI.DESCRIZIONE,'') FROM CONFEZIONI WHERE CONFEZIONI.CODCONFEZIONE = @CODICE;"
            Dim scValue As Object = Nothing
            Using CMD As New SqlClient.SqlCommand(sSQL, CNT)
                Call CMD.Parameters.AddWithValue("@CODICE", codice)
                scValue = CMD.ExecuteScalar()
            End Using
            If Not IsNothing(scValue) Then PRODOTTO_GET_DENOMINAZIONE = scValue.ToString.Trim

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            PRODOTTO_GET_DENOMINAZIONE = ""
        Finally
            Call GestioneDB.KillConn(CNT)
        End Try
EH:
    End Function
#End Region

#Region "FUNZIONI MARCA"
    'restituisce la denominazione di una marca a partire dal relativo codice
    Private Function MARCA_GET_DENOMINAZIONE(codice As String) As String
        ' Same scalar lookup against MARCHE by CODMARCA. A blank code, a missing row or an error
        ' returns "".
        MARCA_GET_DENOMINAZIONE = ""
        Dim CNT As New SqlClient.SqlConnection
        Try
            If codice.Trim = "" Then GoTo EH
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()
            Dim sSQL As String = "SELECT TOP(1) ISNULL(MARCHE.DENOMINAZIONE,'') FROM MARCHE WHERE MARCHE.CODMARCA = @CODICE;"
            Dim scValue As Object = Nothing
            Using CMD As New SqlClient.SqlCommand(sSQL, CNT)
                Call CMD.Parameters.AddWithValue("@CODICE", codice)
                scValue = CMD.ExecuteScalar()
            End Using
            If Not IsNothing(scValue) Then MARCA_GET_DENOMINAZIONE = scValue.ToString.Trim

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            MARCA_GET_DENOMINAZIONE = ""
        Finally
            Call GestioneDB.KillConn(CNT)
        End Try
EH:
    End Function
#End Region

#Region "FUNZIONI CATEGORIA"
    'restituisce la denominazione di una categoria a partire dal relativo codice
    Private Function CATEGORIA_GET_DENOMINAZIONE(codice As String) As String
        ' Same scalar lookup against CATEGORIE by CODCATEGORIA. A blank code, a missing row or an
        ' error returns "".
        CATEGORIA_GET_DENOMINAZIONE = ""
        Dim CNT As New SqlClient.SqlConnection
        Try
            If codice.Trim = "" Then GoTo EH
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()
            Dim sSQL As String = "SELECT TOP(1) ISNULL(CATEGORIE.DENOMINAZIONE,'') FROM CATEGORIE WHERE CATEGORIE.CODCATEGORIA = @CODICE;"
            Dim scValue As Object = Nothing
            Using CMD As New SqlClient.SqlCommand(sSQL, CNT)
                Call CMD.Parameters.AddWithValue("@CODICE", codice)
                scValue = CMD.ExecuteScalar()
            End Using
            If Not IsNothing(scValue) Then CATEGORIA_GET_DENOMINAZIONE = scValue.ToString.Trim

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            CATEGORIA_GET_DENOMINAZIONE = ""
        Finally
            Call GestioneDB.KillConn(CNT)
        End Try
EH:
    End Function
#End Region

#Region "FUNZIONI GENERALIZZATE"

    'restituisce il codice del prodotto a partire da un codice a barre
    Private Function GET_CODPRODOTTO_BYBARCODE(barcode As String) As String
        ' Resolves a scanned barcode through the dbo.FN_GET_CODARTICOLO_BY_BARCODE scalar
        ' function; an empty barcode returns "" without a query.
        GET_CODPRODOTTO_BYBARCODE = ""
        Dim CNT As New SqlClient.SqlConnection
        Try
            If barcode.Trim = "" Then GoTo EH
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()
            Dim sSQL As String = "SELECT dbo.FN_GET_CODARTICOLO_BY_BARCODE(@BARCODE);"
            Dim scValue As Object = Nothing
            Using CMD As New SqlClient.SqlCommand(sSQL, CNT)
                Call CMD.Parameters.AddWithValue("@BARCODE", barcode)
                scValue = CMD.ExecuteScalar()
            End Using
            ' A scalar function yields a row even when nothing matches. A DBNull result has an
            ' empty ToString, so callers receive "" and stop.
            If Not IsNothing(scValue) Then GET_CODPRODOTTO_BYBARCODE = scValue.ToString.Trim

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            GET_CODPRODOTTO_BYBARCODE = ""
        Finally
            Call GestioneDB.KillConn(CNT)
        End Try
EH:
    End Function

    'restituisce il prezzo di vendita di un prodotto per il listino indicato
    Private Function PROMOZIONI_GET_PREZZO_PRODOTTO(CODPRODOTTO As String, CODLISTINO As String) As Decimal
        ' Runs the PROMOZIONI_GET_PREZZO_PRODOTTO stored procedure with typed input parameters
        ' (NChar 16 for the product, NChar 2 for the price list) and a Float output. It returns
        ' the output converted to Decimal, or 0 after a reported error.
        PROMOZIONI_GET_PREZZO_PRODOTTO = Nothing
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()
            Dim sPar(2) As SqlClient.SqlParameter
            sPar(0) = GetPar__IN("@CODPRODOTTO", CODPRODOTTO, SqlDbType.NChar, 16)
            sPar(1) = GetPar__IN("@CODLISTINO", CODLISTINO, SqlDbType.NChar, 2)
            sPar(2) = GetPar_OUT("@PREZZOVENDITA", 0, SqlDbType.Float)
            Call GestioneDB.EseguiSPInTransazione(CNT, Nothing, "PROMOZIONI_GET_PREZZO_PRODOTTO", sPar)
            ' The output parameter's value is read only after the procedure has run.
            PROMOZIONI_GET_PREZZO_PRODOTTO = sPar(2).Value

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            PROMOZIONI_GET_PREZZO_PRODOTTO = Nothing
        Finally
            Call GestioneDB.KillConn(CNT)
        End Try
    End Function

#End Region

    Private Sub PROMOZIONI_CLIENTI_RESET_BYIDPROMOZIONE(idPromozione As String)
        Dim CNT As New SqlClient.SqlConnection
        Try
            CNT.ConnectionString = GestioneDB.CNS(0)
            CNT.Open()

            Exit Sub

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            Call GestioneDB.KillConn(CNT)
        End Try
    End Sub

    'attiva il form per la ricerca di promozioni (RICERCA NORMALE)
    Private _ricercaMODE As Integer = 0
    ''' <summary>
    ''' At most one search form exists at a time; each opener checks for Nothing, and FormClosed
    ''' disposes the form and clears the field. Before opening it, _ricercaMODE records which field
    ''' awaits the result, and _frmRicerca_valoreConfermato dispatches on that value.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    Private Sub _btnRicerca_Click(sender As Object, e As EventArgs) Handles _btnRicerca.Click
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 200
                ' The same number is stored in _ricercaMODE and passed to the search form.
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, 200, 1)
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'attiva il form per la ricerca di prodotti
    Private Sub _lblProdotto_Click(sender As Object, e As EventArgs) Handles _lblProdotto.Click
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 110
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, 110, 1)
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'attiva il form per la ricerca di una marca
    Private Sub _lblMarca_Click(sender As Object, e As EventArgs) Handles _lblMarca.Click
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 115
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, 115, 1)
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'attiva il form per la ricerca di una categoria
    Private Sub _lblCategoria_Click(sender As Object, e As EventArgs) Handles _lblCategoria.Click
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 120
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, 120, 1)
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    'attiva il form per la ricerca di prodotti da aggiungere all'elenco
    Private Sub _txtElenco_MouseClick(sender As Object, e As MouseEventArgs) Handles _txtElenco.MouseClick
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 1110
                ' The search form gets the same mode as the single-product search (110), but
                ' _ricercaMODE is set to 1110. The result is then appended to the list instead of
                ' filling _lblProdotto.
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, 110, 1)
                _frmRicerca.ShowDialog(Me)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _frmRicerca_FormClosed(sender As Object, e As FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            ' Disposing and clearing the field lets the next click open a fresh search form.
            Call Me._frmRicerca.Dispose()
            Me._frmRicerca = Nothing

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the row confirmed in the search form according to _ricercaMODE. It loads a promotion
    ''' with its list, sets the product, brand or category of the header, or appends a product to
    ''' the list. A blank code is ignored in every case except the promotion load.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(valore As DataRow) Handles _frmRicerca.valoreConfermato
        Try
            Select Case Me._ricercaMODE
                Case 200 'ricerca promozione
                    Me._JOLLY = Nothing
                    ' A DBNull ID becomes "", so Queen receives a blank ID.
                    Dim ID As String = IIf(IsDBNull(valore.Item("ID")), "", valore.Item("ID"))
                    Me._JOLLY = New Queen(_tableName, ID)
                    Me._SUBJOLLYmat = Nothing
                    ' Clears the list and then fills it from PROMOZIONI_PRODOTTI rows whose
                    ' IDPROMOZIONE matches the loaded ID, before the screen is refreshed.
                    Call Queen.FormatMatrixBridge2("IDPROMOZIONE", Me._JOLLY.ID, _tableNameELENCO, "", Me._SUBJOLLYmat)
                    Call Me.AGGIORNA_DATI()
                Case 110
                    Dim codice As String = IIf(IsDBNull(valore.Item("CODICE")), "", valore.Item("CODICE"))
                    Dim descrizione As String = IIf(IsDBNull(valore.Item("DENOMINAZIONE")), "", valore.Item("DENOMINAZIONE"))
                    If codice.Trim = "" Then Exit Sub
                    ' Only the code is stored in the record; the label shows the name from the
                    ' search row rather than a new database lookup.
                    Me._JOLLY.Item("CODENTITATIPO") = codice
                    Me._lblProdotto.Text = descrizione
                Case 115
                    Dim codice As String = IIf(IsDBNull(valore.Item("CODMARCA")), "", valore.Item("CODMARCA"))
                    Dim descrizione As String = IIf(IsDBNull(valore.Item("DENOMINAZIONE")), "", valore.Item("DENOMINAZIONE"))
                    If codice.Trim = "" Then Exit Sub
                    Me._JOLLY.Item("CODENTITATIPO") = codice
                    Me._lblMarca.Text = descrizione
                Case 120
                    Dim codice As String = IIf(IsDBNull(valore.Item("CODCATEGORIA")), "", valore.Item("CODCATEGORIA"))
                    Dim descrizione As String = IIf(IsDBNull(valore.Item("DENOMINAZIONE")), "", valore.Item("DENOMINAZIONE"))
                    If codice.Trim = "" Then Exit Sub
                    Me._JOLLY.Item("CODENTITATIPO") = codice
                    Me._lblCategoria.Text = descrizione
                Case 1110
                    Dim codice As String = IIf(IsDBNull(valore.Item("CODICE")), "", valore.Item("CODICE"))
                    If codice.Trim = "" Then Exit Sub
                    If Not IsNothing(Me._JOLLY) Then
                        ' A product counts as a duplicate only among rows not flagged as deleted,
                        ' so a product removed earlier can be added again as a new element.
                        Dim trovatoDoppione As Boolean = False
                        If Not IsNothing(Me._SUBJOLLYmat) Then
                            For I As Integer = 0 To UBound(Me._SUBJOLLYmat)
                                If Not Me._SUBJOLLYmat(I).LOGICALDELETED AndAlso Me._SUBJOLLYmat(I).Item("CODPRODOTTO") = codice Then trovatoDoppione = True
                            Next
                        End If
                        If trovatoDoppione Then
                            Call Msg.Info("Prodotto già inserito.", True)
                        Else
                            ' AddNewMatrixElement appends, so the new element is the one at
                            ' UBound.
                            Call Queen.AddNewMatrixElement(Me._SUBJOLLYmat, _tableNameELENCO)
                            With Me._SUBJOLLYmat(UBound(Me._SUBJOLLYmat))
                                .Item("IDPROMOZIONE") = Me._JOLLY.ID
                                .Item("CODPRODOTTO") = codice
                                ' The new row copies the header's type and value; with a list set
                                ' up by _btnSuElenco that means type 5 and value 0.
                                .Item("TIPO") = Me._JOLLY.Item("TIPO")
                                .Item("VALORE1") = Me._JOLLY.Item("VALORE1")
                                .Item("VALORE2") = 0
                            End With
                            Call AggiornaDataGridViewElenco()
                        End If
                    End If
            End Select

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the barcode box resolves the code and appends the product with the same duplicate
    ''' check and defaults as search mode 1110. The box is emptied before the result is checked, so
    ''' an unknown barcode simply clears it.
    ''' </summary>
    Private Sub _txtElenco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _txtElenco.KeyPress
        Try
            If e.KeyChar = ControlChars.Cr Then
                If _txtElenco.Text.Trim <> "" Then
                    Dim codice As String = GET_CODPRODOTTO_BYBARCODE(_txtElenco.Text.Trim)
                    _txtElenco.Text = ""
                    If codice.Trim = "" Then Exit Sub
                    If Not IsNothing(Me._JOLLY) Then
                        Dim trovatoDoppione As Boolean = False
                        If Not IsNothing(Me._SUBJOLLYmat) Then
                            For I As Integer = 0 To UBound(Me._SUBJOLLYmat)
                                If Not Me._SUBJOLLYmat(I).LOGICALDELETED AndAlso Me._SUBJOLLYmat(I).Item("CODPRODOTTO") = codice Then trovatoDoppione = True
                            Next
                        End If
                        If trovatoDoppione Then
                            Call Msg.Info("Prodotto già inserito.", True)
                        Else
                            Call Queen.AddNewMatrixElement(Me._SUBJOLLYmat, _tableNameELENCO)
                            With Me._SUBJOLLYmat(UBound(Me._SUBJOLLYmat))
                                .Item("IDPROMOZIONE") = Me._JOLLY.ID
                                .Item("CODPRODOTTO") = codice
                                .Item("TIPO") = Me._JOLLY.Item("TIPO")
                                .Item("VALORE1") = Me._JOLLY.Item("VALORE1")
                                .Item("VALORE2") = 0
                            End With
                            Call AggiornaDataGridViewElenco()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _dgvElenco_CellMouseClickDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgvElenco.CellMouseClick, _dgvElenco.CellMouseDoubleClick
        Try
            ' A click on the header row has index -1 and is ignored.
            If e.RowIndex < 0 Then Exit Sub

            ' Column0 holds the element ID, and the loop maps it back to an array index among rows
            ' not flagged as deleted; the last match wins. Without a match the click is ignored.
            Dim ID As String = _dgvElenco.Rows(e.RowIndex).Cells("Column0").Value
            Dim indexSubjolly As Integer = -1
            Dim ok As Boolean = False
            If Not IsNothing(Me._SUBJOLLYmat) Then
                For I As Integer = 0 To UBound(Me._SUBJOLLYmat)
                    If Not Me._SUBJOLLYmat(I).LOGICALDELETED AndAlso Me._SUBJOLLYmat(I).ID = ID Then
                        indexSubjolly = I
                        ok = True
                    End If
                Next
            End If
            If Not ok Then Exit Sub

            Select Case e.ColumnIndex

                ' Discount column: the keypad opens on the current value, with its last argument
                ' telling it whether the row is a percentage. On confirm, the row takes the typed
                ' value and its type follows the keypad's percentage flag, 15 if set and 5 if not.
                Case 3

                    'modifica del tipo di sconto e del suo valore
                    Me._bufferTastierino = 0
                    Me._bufferAnnulloTastierino = False
                    Me._tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il valore dello sconto...", Me._SUBJOLLYmat(indexSubjolly).Item("VALORE1"), False, True, True, 2, False, Me._SUBJOLLYmat(indexSubjolly).Item("TIPO") = 15)
                    Me._tastNum.ShowDialog()
                    Me._tastNum = Nothing
                    If Not Me._bufferAnnulloTastierino Then
                        With Me
                            Me._SUBJOLLYmat(indexSubjolly).Item("VALORE1") = Me._bufferTastierino
                            If Me._bufferInPercentuale Then
                                Me._SUBJOLLYmat(indexSubjolly).Item("TIPO") = 15
                            Else
                                Me._SUBJOLLYmat(indexSubjolly).Item("TIPO") = 5
                            End If
                            Call .AggiornaDataGridViewElenco()
                        End With
                    End If


                ' The unit column toggles a row between absolute (5) and percentage (15) while
                ' keeping the stored number. For example, 2 off becomes 2 %.
                Case 4

                    'modifica del tipo di sconto
                    Select Case Me._SUBJOLLYmat(indexSubjolly).Item("TIPO")
                        Case 5
                            Me._SUBJOLLYmat(indexSubjolly).Item("TIPO") = 15
                        Case 15
                            Me._SUBJOLLYmat(indexSubjolly).Item("TIPO") = 5
                    End Select
                    Call AggiornaDataGridViewElenco()


                ' Discounted-price column: the user types the target price and the discount is
                ' derived from it. From a list price of 10 and a target of 8, an absolute row
                ' stores 2 and a percentage row stores (10 - 8) / 10 * 100 = 20.
                Case 5

                    'modifica valore sconto e conseguente valore scontato a monte
                    Dim buffIniziale As Decimal = _dgvElenco.Rows(e.RowIndex).Cells("Column2").Value
                    Dim buffScontato As Decimal = _dgvElenco.Rows(e.RowIndex).Cells("Column5").Value
                    Me._bufferTastierino = 0
                    Me._bufferAnnulloTastierino = False
                    Me._tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il valore del prezzo scontato...", buffScontato, False, True, False, 2, True)
                    Me._tastNum.ShowDialog()
                    Me._tastNum = Nothing
                    If Not Me._bufferAnnulloTastierino Then
                        With Me
                            buffScontato = Me._bufferTastierino
                            ' A target at or above the list price means no discount, so the row is
                            ' reset to absolute with value 0.
                            If buffScontato >= buffIniziale Then
                                Me._SUBJOLLYmat(indexSubjolly).Item("VALORE1") = 0
                                Me._SUBJOLLYmat(indexSubjolly).Item("TIPO") = 5
                            Else
                                Select Case Me._SUBJOLLYmat(indexSubjolly).Item("TIPO")

                                    Case 5

                                        Me._SUBJOLLYmat(indexSubjolly).Item("VALORE1") = stdRND(buffIniziale - buffScontato)

                                    Case 15

                                        Me._SUBJOLLYmat(indexSubjolly).Item("VALORE1") = stdRND((((buffIniziale - buffScontato) / buffIniziale) * 100))

                                End Select
                            End If
                            Call .AggiornaDataGridViewElenco()
                        End With
                    End If


                ' The X column flags the row as deleted after confirmation; it disappears from the
                ' grid but stays in the array for the next save.
                Case 6

                    If Msg.Question("Rimuovere il prodotto dall'elenco?", True) Then
                        Me._SUBJOLLYmat(indexSubjolly).LOGICALDELETED = True
                        Call Me.AggiornaDataGridViewElenco()
                    End If

            End Select

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the header discount with the keypad; a cancelled keypad leaves VALORE1 and its label
    ''' untouched. The type is not changed here, so the " %" suffix still follows TIPO.
    ''' </summary>
    Private Sub _lblValore_Click(sender As Object, e As EventArgs) Handles _lblValore.Click
        Try
            Me._bufferTastierino = 0
            Me._bufferAnnulloTastierino = False
            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il valore dello sconto...", Me._JOLLY.Item("VALORE1"), False, True, False, 2, True)
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing
            If Not Me._bufferAnnulloTastierino Then
                With Me
                    ._JOLLY.Item("VALORE1") = Me._bufferTastierino
                    ._lblValore.Text = stdFRM(._JOLLY.Item("VALORE1"))
                    Select Case ._JOLLY.Item("TIPO")
                        Case 11, 12, 13, 14, 15 : ._lblValore.Text &= " %"
                    End Select
                End With
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Keypad instance and result buffers, shared by the header value and the grid editors. The
    ''' handlers below fill them while ShowDialog is open, and the caller reads them after it
    ''' returns.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Records the confirmed value and the keypad's percentage flag for the code waiting on
    ''' ShowDialog.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            Me._bufferTastierino = valore
            Me._bufferInPercentuale = inPercentuale

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Set on cancel, so the caller skips applying _bufferTastierino.
            Me._bufferAnnulloTastierino = True

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reserved-promotions window modally, with layout of this form suspended until it
    ''' closes.
    ''' </summary>
    Private Sub _btnPromozioniRiservate_Click(sender As Object, e As EventArgs) Handles _btnPromozioniRiservate.Click
        Try
            Me.SuspendLayout()
            Dim promozioniRiservate As New A049_PromozioniRiservate(Me, Nothing, Nothing, Nothing)
            promozioniRiservate.ShowDialog(Me)
            Me.ResumeLayout()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

End Class
