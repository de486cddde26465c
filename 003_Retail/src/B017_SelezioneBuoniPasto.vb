' Lets the operator settle an account total with meal vouchers. One grid lists voucher issuers,
' and a second grid in the same place lists the chosen issuer's denominations. A third grid lists
' the vouchers already recorded on the account. Every change goes straight to the database through
' stored procedures, each on its own short-lived connection, and each voucher change is followed
' by a reload of the account grid, which recomputes the vouchers total and the residual. Clicking
' an issuer loads its denominations, clicking a denomination records a voucher, and clicking a
' recorded voucher removes it. New issuers and denominations are entered through on-screen input
' dialogs, and cancelling erases the account's vouchers before closing.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class B017_SelezioneBuoniPasto

    Private Const NOMEFORM As String = "B017_SelezioneBuoniPasto"
    Private Const MSGPREFX As String = "0014"

    ''' <summary>
    ''' Rescales the form from its 821x546 design size against a 1024x768 base; created in the
    ''' constructor and disposed in Me_FormClosed, so it must not be used after the form closes.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra title-bar and border offsets handed to the rescaler; the constructor zeroes them when
    ''' no MDI container is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Holds up to three tables filled by name: EMITTENTIBUONIPASTO, TAGLIBUONIPASTO and
    ''' CONTISCONTRINO_BUONIPASTO. Each fill removes its own table first, so a repeated load
    ''' replaces rows instead of adding to them.
    ''' </summary>
    Private _ds As DataSet
    ''' <summary>
    ''' Replaced by each fill method; only the most recent adapter is kept.
    ''' </summary>
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Used only by _bnAnnulla_Click; the fill and insert methods open their own local connections.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Account id sent to every account-level procedure; set through ContoAttivo.
    ''' </summary>
    Private _nConto As Integer
    ''' <summary>
    ''' Code of the selected issuer; empty means none is selected, which makes _bnNuovoTaglio_Click
    ''' do nothing. Set by an issuer click or a successful issuer insert, and emptied when that
    ''' insert fails.
    ''' </summary>
    Private _codEmittente As String
    ''' <summary>
    ''' Denomination value parsed from the clicked denominations row, then checked by
    ''' CheckIsOkTaglioSelected and written by InsertTaglioOnBuffer.
    ''' </summary>
    Private _taglioSelezionato As Decimal
    ''' <summary>
    ''' Row id of the account voucher clicked for deletion.
    ''' </summary>
    Private _idContiScontrinoTagli As Int32
    ''' <summary>
    ''' Progressive id returned by GetProgIdForCode, later written as the counter by
    ''' InsertContatore.
    ''' </summary>
    Private _iCount As Integer
    Private _IBAN As String
    Private _IBANDESC As String
    ''' <summary>
    ''' Set True only after InsertEmittente succeeds; _bnNuovoEmittente_Click reads it and sets it
    ''' back to False.
    ''' </summary>
    Private _isInsertSuccesfull As Boolean
    ''' <summary>
    ''' Gate for issuer creation: AddEmittenteBuoniPasto inserts only if this is True once the B018
    ''' dialog has closed.
    ''' </summary>
    Public WriteOnly Property fInfo As Boolean
        Set(value As Boolean)
            _fInfo = value
        End Set
    End Property
    Private _fInfo As Boolean

    Private _comune As String
    Private _tipoPagamento As String


    Public WriteOnly Property ContoAttivo() As Integer
        Set(ByVal value As Integer)
            _nConto = value
        End Set
    End Property
    ''' <summary>
    ''' The municipality, payment type and IBAN values set through these properties are copied
    ''' unchanged into the new issuer row by InsertEmittente.
    ''' </summary>
    Public WriteOnly Property Comune() As String
        Set(ByVal value As String)
            _comune = value
        End Set
    End Property


    Public WriteOnly Property Pagamento() As String
        Set(ByVal value As String)
            _tipoPagamento = value
        End Set
    End Property

    Public WriteOnly Property IBAN() As String
        Set(ByVal value As String)
            _IBAN = value
        End Set
    End Property
    Public WriteOnly Property IBANDESC() As String
        Set(ByVal value As String)
            _IBANDESC = value
        End Set
    End Property

    ''' <summary>
    ''' Expose the residual and vouchers total as the formatted text currently shown;
    ''' _bnAnnulla_Click sets them to the full total and zero before closing.
    ''' </summary>
    Public ReadOnly Property Residuo() As String
        Get
            Return _txtResiduo.Text
        End Get
    End Property
    Public ReadOnly Property Buoni() As String
        Get
            Return _txtTotaleBuoni.Text
        End Get
    End Property

    ''' <summary>
    ''' testoTotale must convert with CDec because it becomes the amount to settle; a value CDec
    ''' rejects lands in the catch block, and neither grid is loaded.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal testoTotale As String, ByVal idContoAttivo As Long)

        '*** B017_SelezioneBuoniPasto: Schede delle emittenti e dei tagli dei buoni pasto

        Dim err As Integer

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            Me.InitializeComponent()

            ' Aggiunge le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

            FormattaGriglia()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 821
                .Height = 546

                Dim dimFont As Decimal = 8.25D

                .Font = New Font(.Font.FontFamily, Convert.ToSingle(dimFont), .Font.Style)

                .Location = New Point(101, 96)

                ' Without an MDI container the offsets are zeroed, so the rescaler receives only
                ' the global title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With
            ' The 821x546 design size passed here matches the width and height set just above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 821, 546)

            CaricaImmagini()
            ' CaricaTesti resets the three amount boxes to 0,00, so it has to run before the real
            ' total is written below; the reverse order would wipe the total.
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Release Then


            End If

            ' Set before the account grid is filled, since FillGridContiScontrinoTagli sends
            ' _nConto.
            ContoAttivo = idContoAttivo
            ' The total goes through stdFRM formatting here, and AmmontareResiduo later parses
            ' this text back to subtract the vouchers from it.
            _txtTotale.Text = stdFRM(CDec(testoTotale))
            err = 0
            ' The DataSet must exist before any fill method runs, since each one checks for and
            ' fills its table by name.
            _ds = New DataSet
            _codEmittente = ""
            ' Overrides the caption CaricaTesti gave this label with the same text that is
            ' restored when the issuer list is reloaded or an issuer insert fails.
            _lblEmittente.Text = _DG("00140501")

            ' Shows the issuer grid and hides the denominations grid; a failure sets err to -1 and
            ' a message appears, but construction continues.
            FillGridEmittentiBuoniPasto(err)

            If err <> 0 Then

                Msg.Err(_DG("88880505"), True)


            End If

            ' Loads the vouchers already stored for this account and recomputes both totals from
            ' them.
            FillGridContiScontrinoTagli(err)

            If err <> 0 Then

                Msg.Err(_DG("88880505"), True)


            End If


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub


    ''' <summary>
    ''' Builds the table style for the issuer grid only; the other two grids get no style here.
    ''' </summary>
    Private Sub FormattaGriglia()

        '*** FormattaGriglia: Effettua la formattazione alfanumerica delle griglie chiamate # da dentro in poi.

        Dim tsgrid_B001 As DataGridTableStyle
        Dim aColCode As DataGridColumnStyle
        Dim aColDenominazione As DataGridColumnStyle
        Dim aColBreve As DataGridColumnStyle

        Try


            'Emittenti

            tsgrid_B001 = New DataGridTableStyle
            With tsgrid_B001
                ' Must equal the table name used in FillGridEmittentiBuoniPasto, or the style does
                ' not apply to the bound table.
                .MappingName = "EMITTENTIBUONIPASTO"
            End With
            Call StileGrigliaGeneralizzato(tsgrid_B001)

            aColCode = New DataGridTextBoxColumn
            With CType(aColCode, DataGridTextBoxColumn)
                ' Zero width hides the code column while CODICE stays in the bound table, where
                ' _gridEmittenti_MouseDown reads it.
                .Width = 0
                .HeaderText = _DG("00140502")
                .MappingName = "CODICE"
                .ReadOnly = True
            End With
            tsgrid_B001.GridColumnStyles.Add(aColCode)

            aColDenominazione = New DataGridTextBoxColumn
            With CType(aColDenominazione, DataGridTextBoxColumn)
                .Width = 220
                .HeaderText = _DG("00140503")
                .MappingName = "DENOMINAZIONE"
                .ReadOnly = True
            End With
            tsgrid_B001.GridColumnStyles.Add(aColDenominazione)

            aColBreve = New DataGridTextBoxColumn
            With CType(aColBreve, DataGridTextBoxColumn)
                .Width = 140
                .HeaderText = _DG("00140504")
                .MappingName = "NOMEBREVE"
                .ReadOnly = True
            End With
            tsgrid_B001.GridColumnStyles.Add(aColBreve)

            ' Clearing first keeps a single style on the grid if this runs again.
            _gridEmittenti.TableStyles.Clear()
            _gridEmittenti.TableStyles.Add(tsgrid_B001)



        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub


    Private Sub CaricaImmagini()

        '*** CaricaImmagini: Procedura di caricamento immagini dati programma nella form.

        Try


            With Me

            End With


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub

    Private Sub CaricaTesti()

        '*** CaricaTesti: Procedura di caricamento traduzioni dell'applicativoB017_SelezioneBuoniPasto.

        Try

            With Me

                .Text = "   " + _DG("00140001")

                ._lblEtichetta.Text = _DG("00140002")
                ._lblEmittente.Text = _DG("00140003")

                ._bnListaEmittenti.Text = _DG("00140004")

                ._txtTotale.Text = "0,00"
                ._txtTotaleBuoni.Text = "0,00"
                ._txtResiduo.Text = "0,00"

                ._gbNuovo.Text = _DG("00140008")
                ._lblDescrizione.Text = _DG("00140009")
                ._bnNuovoEmittente.Text = _DG("00140010")
                ._bnNuovoTaglio.Text = _DG("00140011")

                ._bnAnnulla.Text = _DG("00140012")
                ._bnConferma.Text = _DG("00140013")


            End With

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        '*** Me_Closing: Evento scatenato dalla chiusura del form.

        Try


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed

        '*** Me_FormClosed: Evento scatenato dalla chiusura del form. Effettua la liberazione delle risorse.

        Try


            ' After disposal the field is set to Nothing so the rescaler is not reached again.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from Clean_GC is turned into an exception so the catch block reports
            ' it.
            If Not F_Application.Clean_GC() Then


                Throw New Exception("Error on cleaning GC.")

            End If


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub

    Private Sub _bnConferma_Click(sender As Object, e As EventArgs) Handles _bnConferma.Click

        Try

            ' Only closes the form: each voucher was written to the database when it was clicked,
            ' so nothing is left to save.
            Me.Close()

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub

    ''' <summary>
    ''' Reloads all issuers into the issuer grid and shows that grid in place of the denominations
    ''' grid. errCode is only ever set to -1 here, never reset, so callers set it to 0 first.
    ''' </summary>
    Private Sub FillGridEmittentiBuoniPasto(ByRef errCode As Int16)

        '*** FillGridEmittentiBuoniPasto: Carica la griglia degli emittenti dei buoni pasto

        Dim cmd As SqlCommand = Nothing
        Dim pConn As SqlConnection = Nothing

        Try

            ' pConn is always Nothing at this point, so each call creates a new connection.
            If IsNothing(pConn) Then

                pConn = New SqlConnection

            End If

            pConn.ConnectionString = CNS


            pConn.Open()
            cmd = pConn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure

                ' The prefix parameter is sent as an empty string.
                Call AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
            End With
            _da = New SqlDataAdapter(cmd)

            ' Removing the old table makes Fill build it afresh; otherwise Fill would load the new
            ' rows into the existing table alongside the old ones.
            If _ds.Tables.Contains("EMITTENTIBUONIPASTO") Then

                _ds.Tables.Remove("EMITTENTIBUONIPASTO")

            End If

            _da.Fill(_ds, "EMITTENTIBUONIPASTO")


            _gridEmittenti.DataSource = _ds.Tables("EMITTENTIBUONIPASTO")


            ' The issuer and denomination grids take turns being visible; each fill shows its own
            ' grid and hides the other.
            _gridEmittenti.Visible = True
            _gridTagli.Visible = False

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        Finally


            ' Reached on success and on failure, so the connection is handed to KillConn either
            ' way.
            KillConn(pConn)

        End Try

    End Sub


    ''' <summary>
    ''' Returns from the denominations view to the full issuer list.
    ''' </summary>
    Private Sub _bnListaEmittenti_Click(sender As Object, e As EventArgs) Handles _bnListaEmittenti.Click

        Dim err As Int16


        Try


            err = 0

            FillGridEmittentiBuoniPasto(err)

            If err <> 0 Then

                Msg.Err(_DG("88880505"), True)
                Exit Sub

            End If


            ' The label is reset only after a successful reload; on failure the previous issuer
            ' name stays.
            _lblEmittente.Text = _DG("00140501")

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub


    ''' <summary>
    ''' Loads the denominations of _codEmittente, so callers set the code first, either with an
    ''' issuer click or in InsertEmittente. Errors are reported the same way as in the other fills.
    ''' </summary>
    Private Sub FillGridTagliBuoniPasto(ByRef errCode As Int16)

        '*** FillGridTagliBuoniPasto: Carica la griglia dei tagli dell'emittente selezionato

        Dim cmd As SqlCommand = Nothing
        Dim pConn As SqlConnection = Nothing


        Try

            If IsNothing(pConn) Then

                pConn = New SqlConnection

            End If

            pConn.ConnectionString = CNS


            pConn.Open()
            cmd = pConn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_TAGLIBUONIPASTO_BY_EMITTENTE"
                .CommandType = CommandType.StoredProcedure

                Call AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
            End With
            _da = New SqlDataAdapter(cmd)

            If _ds.Tables.Contains("TAGLIBUONIPASTO") Then

                _ds.Tables.Remove("TAGLIBUONIPASTO")

            End If

            _da.Fill(_ds, "TAGLIBUONIPASTO")


            _gridTagli.DataSource = _ds.Tables("TAGLIBUONIPASTO")


            _gridTagli.Visible = True
            _gridEmittenti.Visible = False
        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        Finally


            KillConn(pConn)

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the account's vouchers for this account, operator and station, then recomputes both
    ''' totals. Each voucher insert or delete is followed by a call here, so the amounts shown come
    ''' from the database.
    ''' </summary>
    Private Sub FillGridContiScontrinoTagli(ByRef errCode As Int16)

        '*** FillGridContiScontrinoTagli: Carica la griglia dei buoni pasto presenti sul conto

        Dim cmd As SqlCommand = Nothing
        Dim pConn As SqlConnection = Nothing


        Try

            If IsNothing(pConn) Then

                pConn = New SqlConnection

            End If

            pConn.ConnectionString = CNS


            pConn.Open()
            cmd = pConn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_CONTISCONTRINO_BUONI"
                .CommandType = CommandType.StoredProcedure

                ' The account id is sent as BigInt here but as Int in the insert, delete and erase
                ' procedures.
                Call AddParameter(cmd, "@idconto", ParameterDirection.Input, _nConto, SqlDbType.BigInt)
                Call AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                Call AddParameter(cmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
            End With
            _da = New SqlDataAdapter(cmd)

            If _ds.Tables.Contains("CONTISCONTRINO_BUONIPASTO") Then

                _ds.Tables.Remove("CONTISCONTRINO_BUONIPASTO")

            End If

            _da.Fill(_ds, "CONTISCONTRINO_BUONIPASTO")


            _gridBuoni.DataSource = _ds.Tables("CONTISCONTRINO_BUONIPASTO")

            ' Order matters: AmmontareResiduo parses the vouchers total that AmmontareBuoniPasto
            ' has just written.
            AmmontareBuoniPasto(errCode)
            AmmontareResiduo(errCode)

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        Finally


            KillConn(pConn)

        End Try

    End Sub

    ''' <summary>
    ''' Sums the TAGLIO column of the account vouchers table into the vouchers total box. Example:
    ''' rows of 5.29 and 7.00 give 12.29, and an empty table gives 0. A TAGLIO value that does not
    ''' parse sets errCode to -1 and leaves the previous total shown.
    ''' </summary>
    Private Sub AmmontareBuoniPasto(ByRef errCode As Int16)

        Try

            Dim rowBuono As DataRow

            Dim Totale As Decimal = 0

            If _ds.Tables("CONTISCONTRINO_BUONIPASTO").Rows.Count > 0 Then
                For Each rowBuono In _ds.Tables("CONTISCONTRINO_BUONIPASTO").Rows
                    Totale = Totale + Decimal.Parse(CStr(rowBuono("TAGLIO")))

                Next
            End If
            _txtTotaleBuoni.Text = stdFRM(Totale)


        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1

        End Try

    End Sub


    ''' <summary>
    ''' The residual is the total minus the vouchers, taken through text. With a total of 20,00 and
    ''' vouchers of 12,29 it shows 7,71, and vouchers above the total give a negative residual. Both
    ''' boxes must hold text that Decimal.Parse accepts under the current culture.
    ''' </summary>
    Private Sub AmmontareResiduo(ByRef errCode As Int16)
        Try
            _txtResiduo.Text = stdFRM(CDec((Decimal.Parse(_txtTotale.Text) - Decimal.Parse(_txtTotaleBuoni.Text)).ToString))

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        End Try

    End Sub

    ''' <summary>
    ''' Clicking a denomination records one voucher of that value on the account, but only while a
    ''' positive residual remains.
    ''' </summary>
    Private Sub _gridTagli_MouseDown(sender As Object, e As MouseEventArgs) Handles _gridTagli.MouseDown
        '*** GRIDTAGLI_MOUSEDOWN: Selezione di taglio

        Dim ht As DataGridView.HitTestInfo
        Dim dtRighe As DataTable
        Dim nSel As Integer
        Dim nErrCode As Short

        Try
            ' IsNumeric is checked first and AndAlso skips CheckResiduo otherwise, so its
            ' Double.Parse only sees numeric text. A zero or negative residual ignores the click.
            If (IsNumeric(_txtResiduo.Text)) AndAlso (CheckResiduo()) Then
                nErrCode = 0

                ht = _gridTagli.HitTest(e.X, e.Y)
                nSel = ht.RowIndex
                dtRighe = New DataTable

                ' A ColumnX of -1 means the click hit no column, so nothing is selected.
                If ht.ColumnX = -1 Then Exit Sub

                ' Only a DataTable source is handled; any other source skips the selection but
                ' still reaches the error check below.
                If _gridTagli.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then

                    dtRighe = CType(_gridTagli.DataSource, DataTable)

                    'Test sul valore del rowindex
                    If (nSel <= -1) Then Exit Sub
                    ' Indexes outside the table's rows are ignored.
                    If (nSel >= dtRighe.Rows.Count) Then Exit Sub
                    ' The DENOMINAZIONE column of the denominations table holds the voucher value,
                    ' so it must parse as a Decimal; text that does not parse falls into the catch
                    ' block.
                    _taglioSelezionato = Decimal.Parse(dtRighe.Rows(nSel)("DENOMINAZIONE").ToString)

                    If Not (CheckIsOkTaglioSelected()) Then Exit Sub

                    ' Insert first, then reload, so the reload refreshes the vouchers grid and
                    ' both totals. A failed insert leaves nErrCode at -1 even if the reload
                    ' succeeds, so the message still appears.
                    InsertTaglioOnBuffer(nErrCode)
                    FillGridContiScontrinoTagli(nErrCode)

                End If

                If nErrCode <> 0 Then

                    Msg.Err(_DG("88880505"), True)


                End If
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the chosen voucher may be added. In the Standard version it shows an
    ''' information message and always accepts. Otherwise, when the voucher exceeds the residual,
    ''' the operator must confirm: a residual of 3,00 and a voucher of 5,29 leave -2,29, and
    ''' answering No rejects the voucher.
    ''' </summary>
    Private Function CheckIsOkTaglioSelected() As Boolean
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(_DG("88880602") + vbCrLf + _DG("88880603") + vbCrLf + _DG("88880604"), True)
            Return True
        Else
            Dim Resto As Decimal = Decimal.Parse(_txtResiduo.Text) - _taglioSelezionato
            ' AndAlso asks the question only for a negative remainder; an exact cover with a
            ' remainder of 0 is accepted without asking.
            If (Decimal.Compare(Resto, 0) < 0 AndAlso Not Msg.Question(_DG("00140510"), True)) Then
                Return False
            End If

        End If
        Return True
    End Function

    ''' <summary>
    ''' True only for a residual strictly above zero, so a fully covered account at 0,00 accepts no
    ''' further vouchers.
    ''' </summary>
    Private Function CheckResiduo() As Boolean
        If (Double.Parse(_txtResiduo.Text) > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Selecting an issuer stores its code and name and switches to its denominations. This grid is
    ''' a DataGrid, so its hit test reports Row rather than RowIndex.
    ''' </summary>
    Private Sub _gridEmittenti_MouseDown(sender As Object, e As MouseEventArgs) Handles _gridEmittenti.MouseDown
        '*** GRIDEMITTENTI_MOUSEDOWN: Selezione dell'emittente

        Dim ht As DataGrid.HitTestInfo
        Dim dtRighe As DataTable
        Dim nSel As Integer
        Dim nErrCode As Short

        Try

            nErrCode = 0

            ht = _gridEmittenti.HitTest(e.X, e.Y)
            nSel = ht.Row
            dtRighe = New DataTable


            If _gridEmittenti.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then

                dtRighe = CType(_gridEmittenti.DataSource, DataTable)

                'Test sul valore del rowindex
                If (nSel <= -1) Then Exit Sub
                If (nSel >= dtRighe.Rows.Count) Then Exit Sub

                ' CODICE comes from the zero-width column and becomes the filter for the
                ' denominations and the issuer of every voucher inserted afterwards.
                _codEmittente = dtRighe.Rows(nSel)("CODICE").ToString

                _lblEmittente.Text = dtRighe.Rows(nSel)("DENOMINAZIONE").ToString

                FillGridTagliBuoniPasto(nErrCode)

            End If

            If nErrCode <> 0 Then

                Msg.Err(_DG("88880505"), True)


            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Writes one voucher row for the account, station and operator, using the issuer in
    ''' _codEmittente and the value in _taglioSelezionato. Both are set by the preceding clicks, and
    ''' the caller reloads the account grid afterwards.
    ''' </summary>
    Private Sub InsertTaglioOnBuffer(ByRef errCode As Int16)

        'Routine di inserimento nuovo taglio sul conto

        Dim pConn As SqlConnection = Nothing

        Dim pCmd As SqlCommand = Nothing

        Try


            If IsNothing(pConn) Then

                pConn = New SqlConnection

            End If

            pConn.ConnectionString = CNS
            pConn.Open()

            pCmd = pConn.CreateCommand
            With pCmd

                .CommandText = "SP_INSERT_TAGLIO_ON_CONTO"
                .CommandType = CommandType.StoredProcedure

                Call AddParameter(pCmd, "@idconto", ParameterDirection.Input, _nConto, SqlDbType.Int)
                Call AddParameter(pCmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                Call AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                Call AddParameter(pCmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                ' The value is sent as Float, although it was parsed as Decimal.
                Call AddParameter(pCmd, "@taglio", ParameterDirection.Input, _taglioSelezionato, SqlDbType.Float)


                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        Finally


            KillConn(pConn)

        End Try

    End Sub

    ''' <summary>
    ''' Clicking a recorded voucher deletes it at once, without a confirmation, and then reloads the
    ''' account's vouchers and totals.
    ''' </summary>
    Private Sub _gridBuoni_MouseDown(sender As Object, e As MouseEventArgs) Handles _gridBuoni.MouseDown
        '*** GRIDBUONI_MOUSEDOWN: Eliminazione del buono dal conto

        Dim ht As DataGridView.HitTestInfo
        Dim dtRighe As DataTable
        Dim nSel As Integer
        Dim nErrCode As Short

        Try

            nErrCode = 0

            ht = _gridBuoni.HitTest(e.X, e.Y)
            nSel = ht.RowIndex
            dtRighe = New DataTable

            If _gridBuoni.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then

                dtRighe = CType(_gridBuoni.DataSource, DataTable)

                'Test sul valore del rowindex
                If (nSel <= -1) Then Exit Sub
                If (nSel >= dtRighe.Rows.Count) Then Exit Sub

                ' CODICE here is the numeric row id of the account voucher, not the issuer code of
                ' the issuer grid; a value that is not an integer ends in the catch block.
                _idContiScontrinoTagli = Int32.Parse(dtRighe.Rows(nSel)("CODICE").ToString)

                DeleteTaglioOnBuffer(nErrCode)
                FillGridContiScontrinoTagli(nErrCode)

            End If

            If nErrCode <> 0 Then

                Msg.Err(_DG("88880505"), True)


            End If


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub
    ''' <summary>
    ''' Deletes the account voucher whose id is in _idContiScontrinoTagli; only that id is sent,
    ''' with no account or operator in the call.
    ''' </summary>
    Private Sub DeleteTaglioOnBuffer(ByRef errCode As Int16)

        'Routine di eliminazione del taglio dal conto

        Dim pConn As SqlConnection = Nothing

        Dim pCmd As SqlCommand = Nothing

        Try


            If IsNothing(pConn) Then

                pConn = New SqlConnection

            End If

            pConn.ConnectionString = CNS
            pConn.Open()

            pCmd = pConn.CreateCommand
            With pCmd

                .CommandText = "SP_DELETE_TAGLIO_ON_CONTO"
                .CommandType = CommandType.StoredProcedure

                Call AddParameter(pCmd, "@id", ParameterDirection.Input, _idContiScontrinoTagli, SqlDbType.Int)

                .ExecuteNonQuery()

            End With

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        Finally


            KillConn(pConn)

        End Try

    End Sub

    ''' <summary>
    ''' Declared WithEvents so the three handlers below attach whenever a keypad is assigned to it,
    ''' as _bnNuovoTaglio_Click does.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    '*** _tastNum_valoreConfermato: ricezione acquisizione da tastierino semplificato.
    Public Sub RicezioneDaTastierino(valore As Decimal, inPercentuale As Boolean, suSingolo As Boolean) Handles _tastNum.valoreConfermato

        Try

            ' Stores the confirmed value, which _bnNuovoTaglio_Click reads after ShowDialog
            ' returns.
            _bufferTastierino = valore

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub
    '*** _tastNum_valoreCambiato: cambio del valore sul tastierino semplificato.
    Public Sub ValoreCambiatoDaTastierino(valore As Decimal, inPercentuale As Boolean, suSingolo As Boolean) Handles _tastNum.valoreCambiato

        ' Intermediate values are ignored; only the confirmed value is used.
        Try

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub
    '*** _tastNum_annullamento: annullo dell'immissione da tastierino semplificato.
    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento

        Try

            ' This flag tells _bnNuovoTaglio_Click to leave the description as it was instead of
            ' using the keypad value.
            _bufferAnnulloTastierino = True

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    ''' <summary>
    ''' Adds a new denomination to the selected issuer. The keypad value is placed in
    ''' _txtDescrizione, then InsertEmittentiTagli validates and stores it. Also called directly
    ''' after a new issuer has been created.
    ''' </summary>
    Private Sub _bnNuovoTaglio_Click(sender As Object, e As EventArgs) Handles _bnNuovoTaglio.Click

        Dim err As Int16

        Try

            ' With no issuer selected there is no code to attach the denomination to, so the click
            ' is ignored.
            If String.IsNullOrEmpty(_codEmittente) Then Exit Sub

            ' Both buffers are reset before the keypad is shown, so values from an earlier use do
            ' not carry into this one.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(ParentForm, _DG("00140511"), 1, False, True, False, 2, True)
            ' ShowDialog blocks until the keypad closes, and by then its events have filled the
            ' buffers.
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not (_bufferAnnulloTastierino) Then

                ' The Decimal is converted to text implicitly. On cancel the description keeps
                ' whatever it held, and the insert below still runs and validates that text.
                _txtDescrizione.Text = _bufferTastierino

            End If


            err = 0

            InsertEmittentiTagli(err)

            If err <> 0 Then

                Msg.Err(_DG("88880505"), True)


            End If


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        End Try

    End Sub

    ''' <summary>
    ''' Validates _txtDescrizione and inserts it as a new denomination of _codEmittente. Empty text
    ''' and non-numeric text each show their own message and clear the box. On success the box is
    ''' cleared, focus returns to the new-denomination button and the denominations grid is
    ''' reloaded.
    ''' </summary>
    Private Sub InsertEmittentiTagli(ByRef errCode As Int16)

        Dim cConn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing

        Try

            If IsNothing(cConn) Then

                cConn = New SqlConnection

            End If

            cConn.ConnectionString = CNS


            ' The connection is opened before validation, so it opens even when the text is
            ' rejected; the Finally releases it in every case.
            cConn.Open()

            If Not _txtDescrizione.Text.Equals("") Then
                If IsNumeric(_txtDescrizione.Text) Then

                    cmd = cConn.CreateCommand

                    With cmd

                        .CommandText = "SP_INSERT_EMITTENTI_TAGLIBUONIPASTO"
                        .CommandType = CommandType.StoredProcedure

                        ' The root and company keys are sent upper-cased as NChar(3).
                        Call AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        Call AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        Call AddParameter(cmd, "@codEmittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                        Call AddParameter(cmd, "@taglio", ParameterDirection.Input, Double.Parse(_txtDescrizione.Text), SqlDbType.Float)
                        Call AddParameter(cmd, "@barcode", ParameterDirection.Input, "", SqlDbType.NChar, 20)
                        Call AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit)

                        ' Zero affected rows counts as failure and shows the insert-error message
                        ' with the table name, without changing errCode.
                        If .ExecuteNonQuery > 0 Then


                            Call Clear(_bnNuovoTaglio)

                            FillGridTagliBuoniPasto(errCode)
                        Else

                            Msg.Err(_DG("88880503") + " TAGLIBUONIPASTO", True)

                        End If

                    End With
                Else
                    Msg.Err(_DG("00140512"), True)
                    Clear(_bnNuovoTaglio)

                End If
            Else
                Msg.Err(_DG("00140513"), True)

                Clear(_bnNuovoTaglio)
            End If
        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        Finally


            KillConn(cConn)

        End Try

    End Sub

    ''' <summary>
    ''' Resets the description box unless clean is False, then focuses startObject; Focus is called
    ''' late-bound, so startObject has to be a control.
    ''' </summary>
    Private Sub Clear(startObject As Object, Optional clean As Boolean = True)

        If clean Then
            _txtDescrizione.ResetText()
        End If

        startObject.Focus()

    End Sub

    ''' <summary>
    ''' Creates an issuer and, when that succeeds, goes straight on to adding its first
    ''' denomination.
    ''' </summary>
    Private Sub _bnNuovoEmittente_Click(sender As Object, e As EventArgs) Handles _bnNuovoEmittente.Click

        Dim tastoNascosto As V014_CommonKeyboard
        Dim err As Int16

        Try

            err = 0

            ' The on-screen keyboard edits _txtDescrizione, starting from its current text, and
            ' the entered name is read from that box afterwards.
            tastoNascosto = New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, _txtDescrizione.Text, "", _txtDescrizione)
            tastoNascosto.ShowDialog()
            tastoNascosto.Dispose()
            tastoNascosto = Nothing

            AddEmittenteBuoniPasto(err)
            If CheckIsInsertSuccessfull() Then
                _bnNuovoTaglio_Click(_bnNuovoTaglio, New EventArgs())
                ' The flag is reset after use, so a later failed attempt does not see this
                ' success.
                _isInsertSuccesfull = False
            Else
                ' After a failed or skipped insert the description is cleared, so it does not
                ' carry into the next attempt.
                _txtDescrizione.Text = ""
            End If
            If err <> 0 Then
                Msg.Err(_DG("88880505"), True)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try
    End Sub

    Private Function CheckIsInsertSuccessfull() As Boolean
        Return _isInsertSuccesfull

    End Function

    ''' <summary>
    ''' Collects extra issuer details through the B018 dialog and, if fInfo was set, inserts the
    ''' issuer inside a transaction. On failure the transaction is rolled back and the selection
    ''' returns to no issuer.
    ''' </summary>
    Private Sub AddEmittenteBuoniPasto(ByRef errCode As Int16)

        Dim cConn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim trans As SqlTransaction


        Try
            If IsNothing(cConn) Then

                cConn = New SqlConnection

            End If

            cConn.ConnectionString = CNS


            cConn.Open()

            ' An empty name shows its own error message and skips the details dialog entirely.
            If Not _txtDescrizione.Text.Equals("") Then
                'Richiamo l'apposita form Per prelevare le infoDiversificazione
                LoadInfoNuovoEmittente(errCode)

                ' _fInfo is read straight after the dialog; when it is False nothing is inserted
                ' and _isInsertSuccesfull stays as it was.
                If CheckForInfoIsNotEmpty() Then
                    ' Runs at ReadUncommitted isolation; the progressive-id read, the issuer
                    ' insert and the counter insert all take part in this transaction.
                    trans = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    cmd = cConn.CreateCommand()

                    InsertEmittente(cConn, cmd, trans, errCode)

                    ' errCode here can come from the dialog, GetProgIdForCode, InsertEmittente or
                    ' the denominations reload, and any -1 rolls everything back.
                    If errCode <> 0 Then
                        trans.Rollback()
                        _isInsertSuccesfull = False
                        _codEmittente = ""
                        _lblEmittente.Text = _DG("00140501")
                        ' Exit Sub inside Try still runs the Finally, so the connection is
                        ' released.
                        Exit Sub
                    End If

                    trans.Commit()


                End If

            Else

                Msg.Err(_DG("00140514"), True)
                Clear(_bnNuovoEmittente)

            End If


        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1

        Finally

            KillConn(cConn)

        End Try

    End Sub

    Private Function CheckForInfoIsNotEmpty() As Boolean
        Return _fInfo
    End Function

    ''' <summary>
    ''' Shows the B018 dialog modally with this form as owner, and Me is also passed to its
    ''' constructor. The write-only properties of this class are the only way its issuer details and
    ''' _fInfo get set.
    ''' </summary>
    Private Sub LoadInfoNuovoEmittente(ByRef errCode As Int16)

        Dim frmEmittente As B018_SelezioneBuoniPastoEmittenti
        Try

            frmEmittente = New B018_SelezioneBuoniPastoEmittenti(Me, Nothing, 0, 0)

            frmEmittente.ShowDialog(Me)
            frmEmittente.Dispose()

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1

        End Try

    End Sub

    Private Sub InsertEmittente(cConn As SqlConnection, cmd As SqlCommand, trans As SqlTransaction, ByRef errCode As Int16)
        Dim pCode As SqlParameter

        Try

            With cmd
                .CommandText = "SP_INSERT_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans


                Call AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                Call AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCode runs while this line is evaluated, on its own command in the
                ' same transaction, and writes to the same errCode.
                Call AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(cConn, trans, errCode), SqlDbType.NChar, 8)
                Call AddParameter(cmd, "@cognome", ParameterDirection.Input, "", SqlDbType.NChar, 0)
                Call AddParameter(cmd, "@nome", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@via", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@nomecomune", ParameterDirection.Input, _comune, SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@telefono", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _tipoPagamento, SqlDbType.NVarChar, 0)
                Call AddParameter(cmd, "@fax", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@mail", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@codfisc", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@piva", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                ' The typed name is used both as the denomination and as the short name.
                Call AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.NChar, 0)
                Call AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@IBAN", ParameterDirection.Input, _IBAN, SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@IBANDESC", ParameterDirection.Input, _IBANDESC, SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@web", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                Call AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)
                Call AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Call AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Call AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Call AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                ' This is an output parameter, so its Value is meaningful only after
                ' ExecuteNonQuery.
                pCode = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                If .ExecuteNonQuery > 0 Then
                    ' InsertContatore clears and reuses this command; pCode is read through the
                    ' variable below, and the parameter object keeps its output value after being
                    ' removed from the collection.
                    InsertContatore(cmd)
                    _lblEmittente.Text = _txtDescrizione.Text
                    Clear(_bnNuovoTaglio)
                    ' Set before FillGridTagliBuoniPasto, which filters on it; that reload uses
                    ' its own connection, outside the transaction.
                    _codEmittente = pCode.Value.ToString
                    FillGridTagliBuoniPasto(errCode)
                    _isInsertSuccesfull = True
                Else

                    Msg.Err(_DG("88880503") + " EMITTENTIBUONIPASTO", True)

                End If
            End With

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        End Try

    End Sub

    ''' <summary>
    ''' Reuses the issuer command, which keeps its stored-procedure type and transaction, to write
    ''' _iCount. Any exception here goes to InsertEmittente's catch, which sets errCode and so leads
    ''' to the rollback.
    ''' </summary>
    Private Sub InsertContatore(cmd As SqlCommand)
        With cmd
            .Parameters.Clear()
            .CommandText = "SP_INSERT_CONTATOREEMITTENTIBUONIPASTO"
            Call AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int)

            .ExecuteNonQuery()
        End With
    End Sub

    Private Function GetProgIdForCode(pConn As SqlConnection, trans As SqlTransaction, ByRef errCode As Int16) As String

        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim pCount As New SqlParameter

        Try

            With cmd
                .CommandText = "SP_SELECT_PROGID_EMITTENTIBUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans


                pCount = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)

                .ExecuteNonQuery()


            End With

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1


        End Try
        _iCount = pCount.Value

        Return pCount.Value.ToString


    End Function

    ''' <summary>
    ''' Discards the session: erases all vouchers of this account for the current operator and
    ''' station, sets the vouchers total to zero and the residual to the full total, then closes.
    ''' </summary>
    Private Sub _bnAnnulla_Click(sender As Object, e As EventArgs) Handles _bnAnnulla.Click
        Dim cmd As SqlCommand = Nothing
        Try
            ' Uses the _conn field, which is created on first use, instead of a local connection.
            If IsNothing(_conn) Then

                _conn = New SqlConnection

            End If

            _conn.ConnectionString = CNS


            _conn.Open()


            cmd = _conn.CreateCommand
            With cmd

                .CommandText = "SP_ERASE_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure

                Call AddParameter(cmd, "@idconto", ParameterDirection.Input, _nConto, SqlDbType.Int)
                Call AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                Call AddParameter(cmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                .ExecuteNonQuery()

            End With
            ' The boxes are set directly rather than by a reload, so Residuo and Buoni report the
            ' state after the erase.
            _txtTotaleBuoni.Text = "0,00"
            _txtResiduo.Text = _txtTotale.Text

            Me.Close()


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)


        Finally

            KillConn(_conn)

        End Try

    End Sub
End Class
