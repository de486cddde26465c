' Lets the user start an automatic reorder from a grid of supplier buttons, runs the order
' generation on a BackgroundWorker, then hands the new order to whoever listens to
' ORDINI_FAST_APRI_ORDINI. The buttons are built at construction from
' SP_SELECT_FORNITORI_ORDINI_FAST, and each button carries a numeric id in its Name. A click
' passes that id to the worker. The worker reads the reorder parameters into private fields,
' inserts the order header (which sets _codOrdine and _numeroOrdine), and then runs four
' stored-procedure steps that read those fields. On completion the UI thread deletes rows if the
' run was cancelled; otherwise it checks generation errors, may write an Excel file, and opens the
' order. The form closes only after _chiudi has been set.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports GemBox.Spreadsheet

Public Class A185_OrdiniFast
    ''' <summary>
    ''' Built in the constructor after the buttons are added, and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A185_OrdiniFast"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' The MDI offsets are added to the title height and border width given to
    ''' RidimensionamentoForm; they are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Gate read by OrdiniFast_FormClosing: while False, every close request is cancelled. Only the
    ''' exit button (when the worker is idle) and _bn_ordini_Click set it True.
    ''' </summary>
    Private _chiudi As Boolean = Nothing
    Private _codFornitore As String = ""
    Private _tipoRiordino As Byte = Nothing
    ''' <summary>
    ''' 0 means no document; any other value makes segnalaEventualiErroriGenerazione call
    ''' creaDocumento, where only 4 does any work.
    ''' </summary>
    Private _docStampa As Byte = Nothing
    Private _pulsante As String = ""
    Private _ggfab As Integer = Nothing
    ''' <summary>
    ''' Width in days of the statistics window that generaOrdine builds; the window ends at today's
    ''' midnight.
    ''' </summary>
    Private _ggStat As Integer = Nothing
    Private _ggArr As Integer = Nothing
    Private _castelletto As Decimal = Nothing
    Private _reintegro As Boolean = Nothing
    ''' <summary>
    ''' Set only when the header insert reports success; the generation steps, the error check, the
    ''' abort cleanup and the Excel export all key on it.
    ''' </summary>
    Private _codOrdine As String = ""
    Private _numeroOrdine As Long = Nothing
    Private _aumentoPerc As Decimal = Nothing
    Private _abilitaVenditaStatistica As Boolean = Nothing
    Private _tipoGgVenditaStatistica As Boolean = Nothing
    Private _codiciTabacchiSoloNumerici As Boolean = Nothing

    ''' <summary>
    ''' Exists only while segnalaEventualiErroriGenerazione runs; that method's Finally sets it back
    ''' to Nothing.
    ''' </summary>
    Private frmBugsOrdine As A194_New_Ordini_Bugs = Nothing

    ''' <summary>
    ''' One row of SP_SELECT_FORNITORI_ORDINI_FAST. id becomes the button Name and must parse as
    ''' Int64, because pulsanteClick converts the Name back into the worker argument.
    ''' </summary>
    Private Structure StrutturaordiniFast
        Dim id As String
        Dim nomePulsante As String
        Dim immagine As String
    End Structure

    ''' <summary>
    ''' Stays Nothing when the procedure returns no rows, and then aggiungi_pulsanti adds no
    ''' buttons.
    ''' </summary>
    Private arrayPulsanti() As StrutturaordiniFast

    Private _includiVenditeMultiAz As Boolean = False
    ''' <summary>
    ''' Set by generaOrdine when it switched the workstation attach state itself. RunWorkerCompleted
    ''' switches the state back and clears the flag, so a state this form did not change is left
    ''' untouched.
    ''' </summary>
    Private _attivazioneEffettuata As Boolean = False

    Public Event onClickBnReportTabacchi(ByVal sender As Object, ByVal e As System.EventArgs)

#Region " Costruttore "

    ''' <summary>
    ''' The buttons are added before RidimensionamentoForm is built, so they are already in Controls
    ''' when it is constructed. Any exception here is reported and leaves the form partly
    ''' initialised.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            Me.aggiungi_pulsanti()

            'dimensiono e posiziono il FORM-------------------------------------
            With Me
                ' The same 544x579 size is also passed as the last two arguments of
                ' RidimensionamentoForm; change both together.
                .Width = 544
                .Height = 579
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style) 'evita bug del ridimensionamento
                .Location = New Point(0, 0)

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no MDI container the offsets are cleared, so the rescaling uses only
                    ' the global title and border values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            '-------------------------------------------------------------------

            'ridimensiono i controlli del form----------------------------------
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                        CDec(1024), _
                                                        CDec(768), _
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                        _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _
                                                        _VG_SCALING_antisbordo, _
                                                        544, _
                                                        579)



            Me.CaricaImmagini()
            Me.CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' Starting state: the progress group and info label are hidden, and the open-order
            ' button stays disabled until a generation completes in the success branch.
            GroupBox1.Visible = False
            _lbl_info.Visible = False
            _bn_ordini.Enabled = False

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

    Private Sub CaricaImmagini()

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaTesti()

    End Sub


    ''' <summary>
    ''' One button serves as both ESCI and ANNULLA. pulsanteClick sets its text to ANNULLA and
    ''' RunWorkerCompleted sets it back to ESCI. In ANNULLA mode with a busy worker, it requests
    ''' cancellation and disables itself; RunWorkerCompleted re-enables it. With an idle worker, it
    ''' just switches back to ESCI.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click

        If DirectCast(sender, System.Windows.Forms.Button).Text = "ANNULLA" Then
            If _bgw_creaOrdine.WorkerSupportsCancellation Then
                If _bgw_creaOrdine.IsBusy Then
                    _lbl_info.Visible = True
                    _bnEsci.Enabled = False
                    _bgw_creaOrdine.CancelAsync()
                Else
                    _bnEsci.Enabled = True
                    _bnEsci.Text = "ESCI"
                End If
            End If
        Else
            ' While the worker is busy, ESCI does nothing, so the form cannot close in the middle
            ' of a generation.
            If Not _bgw_creaOrdine.IsBusy Then
                _chiudi = True
                Me.Close()
            End If
        End If

    End Sub

    Private Sub OrdiniFast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Cancels every close that did not go through the exit or open-order buttons, including
        ' the window's close box.
        If _chiudi = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            ' Releases the rescaling helper. A False result from Clean_GC is turned into an
            ' exception so that the shared error handler reports it.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'elimina le routine di GC ridondanti
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "ASSOCIAZIONE PULSANTI AD ORDINI FAST"

    Public Event ORDINI_FAST_APRI_ORDINI(ByVal _codOrdine As String, ByVal _codFornitore As String, ByVal _numeroOrdine As Long)

    ''' <summary>
    ''' Lays the buttons out in up to four rows of 110x50, starting at x=20 and stepping 110 px.
    ''' Indices 0-3 go in row 1 (y=20); 4-8, 9-13 and 14-18 go in rows 2-4 (y=72, 124, 176). Index
    ''' 6, for example, lands in row 2 at x=20+2*110=240. Entries past index 18 get no button.
    ''' </summary>
    Private Sub aggiungi_pulsanti()

        Try
            Dim pulsante As Button
            Dim pulsante2 As Button
            Dim pulsante3 As Button
            Dim pulsante4 As Button
            Dim i As Integer
            Dim xRiga1, xRiga2, xRiga3, xRiga4 As Integer

            ' GetAllFornitori rethrows its errors, so a failed query ends here in the Catch with
            ' no buttons added.
            GetAllFornitori()

            xRiga1 = 20 : xRiga2 = 20 : xRiga3 = 20 : xRiga4 = 20

            If arrayPulsanti Is Nothing Then
                Exit Sub
            Else
                For i = 0 To UBound(arrayPulsanti)
                    If i <= 3 Then
                        pulsante = New Button
                        pulsante.Size = New Size(110, 50)
                        pulsante.Location = New Point(xRiga1, 20)
                        pulsante.Name = arrayPulsanti(i).id
                        pulsante.Text = arrayPulsanti(i).nomePulsante
                        pulsante.TextAlign = ContentAlignment.BottomCenter
                        pulsante.ForeColor = Color.White
                        pulsante.BackgroundImage = F_Media.GetImg(arrayPulsanti(i).immagine)
                        Controls.Add(pulsante)
                        ' Every button shares pulsanteClick; the only thing that tells them apart
                        ' is the Name set from the row id.
                        AddHandler pulsante.Click, AddressOf Me.pulsanteClick
                        xRiga1 = xRiga1 + 110
                    ElseIf i > 3 And i <= 8 Then
                        pulsante2 = New Button
                        pulsante2.Size = New Size(110, 50)
                        pulsante2.Location = New Point(xRiga2, 72)
                        pulsante2.Name = arrayPulsanti(i).id
                        pulsante2.Text = arrayPulsanti(i).nomePulsante
                        pulsante2.TextAlign = ContentAlignment.BottomCenter
                        pulsante2.ForeColor = Color.White
                        pulsante2.BackgroundImage = F_Media.GetImg(arrayPulsanti(i).immagine)
                        Controls.Add(pulsante2)
                        AddHandler pulsante2.Click, AddressOf Me.pulsanteClick
                        xRiga2 = xRiga2 + 110
                    ElseIf i > 8 And i <= 13 Then
                        pulsante3 = New Button
                        pulsante3.Size = New Size(110, 50)
                        pulsante3.Location = New Point(xRiga3, 124)
                        pulsante3.Name = arrayPulsanti(i).id
                        pulsante3.Text = arrayPulsanti(i).nomePulsante
                        pulsante3.TextAlign = ContentAlignment.BottomCenter
                        pulsante3.ForeColor = Color.White
                        pulsante3.BackgroundImage = F_Media.GetImg(arrayPulsanti(i).immagine)
                        Controls.Add(pulsante3)
                        AddHandler pulsante3.Click, AddressOf Me.pulsanteClick
                        xRiga3 = xRiga3 + 110
                    ElseIf i > 13 And i <= 18 Then
                        pulsante4 = New Button
                        pulsante4.Size = New Size(110, 50)
                        pulsante4.Location = New Point(xRiga4, 176)
                        pulsante4.Name = arrayPulsanti(i).id
                        pulsante4.Text = arrayPulsanti(i).nomePulsante
                        pulsante4.TextAlign = ContentAlignment.BottomCenter
                        pulsante4.ForeColor = Color.White
                        pulsante4.BackgroundImage = F_Media.GetImg(arrayPulsanti(i).immagine)
                        Controls.Add(pulsante4)
                        AddHandler pulsante4.Click, AddressOf Me.pulsanteClick
                        xRiga4 = xRiga4 + 110
                    End If
                Next
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the button definitions from the database and grows arrayPulsanti by one slot per row
    ''' with ReDim Preserve. With 3 rows, j goes 0,1,2 and the array ends with UBound 2. Exceptions
    ''' are rethrown to aggiungi_pulsanti, and the connection is released in Finally.
    ''' </summary>
    Private Sub GetAllFornitori()

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Dim j As Integer
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FORNITORI_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            dr = cmd.ExecuteReader
            j = 0
            While dr.Read
                ReDim Preserve arrayPulsanti(j)
                With arrayPulsanti(j)
                    .id = dr.Item("id")
                    .nomePulsante = dr.Item("nomePulsante")
                    .immagine = dr.Item("immagine")
                End With
                j = j + 1
            End While
            dr.Close()

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' The MultiAz question is asked on every click at the central workstation. The flag takes
    ''' the answer given on that click.
    ''' </summary>
    Private Sub pulsanteClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' This database query runs on every click, before the worker starts.
            If Me.isCentraleForMultiAz Then
                _includiVenditeMultiAz = Msg.Question("Essendo la postazione centrale del circuito MultiAzienda, si desidera includere nel calcolo Automatico anche le vendite delle Az. Periferiche ?", True, 0)
            End If

            ' A click while a generation is running does not start a second one, but the lines
            ' after this still show the progress group and the ANNULLA text.
            If Not _bgw_creaOrdine.IsBusy Then
                ' The button Name is converted to Int64 and becomes e.Argument in DoWork; a Name
                ' that is not numeric throws here and is reported by the Catch.
                _bgw_creaOrdine.RunWorkerAsync(CType(CType(sender, System.Windows.Forms.Button).Name, System.Int64))
            End If

            GroupBox1.Visible = True
            _bnEsci.Text = "ANNULLA"

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Each helper reports its own failure and returns False, and
    ''' generaOrdine catches its exceptions. A failure therefore ends DoWork normally, with
    ''' e.Error Nothing; a failure in generaOrdine also sets e.Cancelled.
    ''' </summary>
    Private Sub _bgw_creaOrdine_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _bgw_creaOrdine.DoWork
        Try
            ' The order of steps matters: the parameters must be loaded before the header insert
            ' reads _codFornitore, and the header must exist before generaOrdine uses _codOrdine.
            If Not Me.recuperaParametriOrdine(CType(e.Argument, Int64)) Then
                Exit Sub
            End If

            If Not Me.inserisciTestataOrdine() Then
                Exit Sub
            End If

            Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
            Me.generaOrdine(worker, e)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' ProgressPercentage carries a step code from 0 to 3, not a percentage. Each code marks the
    ''' previous indicator done and shows the indicator for the step now starting; generaOrdine
    ''' sends the codes in order before each stored procedure.
    ''' </summary>
    Private Sub _bgwGeneraOrdine_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles _bgw_creaOrdine.ProgressChanged
        Try
            If (e.ProgressPercentage = 0) Then

                _pcb_Stat.Visible = True
                Label1.Visible = True


            ElseIf (e.ProgressPercentage = 1) Then

                _pct_ok_Stat.Visible = True
                _pcb_Stat.Visible = False
                Label2.Visible = True

            ElseIf (e.ProgressPercentage = 2) Then

                _pct_ok_comp.Visible = True
                _pct_Comp.Visible = False
                _pct_Qta.Visible = True
                Label3.Visible = True

            ElseIf (e.ProgressPercentage = 3) Then

                _pct_Qta.Visible = False
                _pct_ok_qta.Visible = True
                _pct_Ins.Visible = True
                Label4.Visible = True

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns. It first undoes an attach switch made by
    ''' generaOrdine, then takes one of three outcomes: cancelled, faulted, or completed.
    ''' </summary>
    Private Sub _bgwGeneraOrdine_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _bgw_creaOrdine.RunWorkerCompleted

        Try
            If Me._attivazioneEffettuata Then
                Dim esito As Boolean = DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
                Me._attivazioneEffettuata = False
            End If

            _bnEsci.Enabled = True

            If e.Cancelled = True Then

                ' Also reached when generaOrdine caught an exception, because it sets e.Cancel;
                ' the rows written so far for _codOrdine are removed.
                Me.eliminaRigheOrdineForAbort()

                _pct_Comp.Visible = False
                _pct_Ins.Visible = False
                _pcb_Stat.Visible = False
                _pct_Qta.Visible = False

                _lbl_info.ForeColor = Color.Red
                _lbl_info.Text = "GENERAZIONE ANNULLATA"
                _bnEsci.Text = "ESCI"

            ElseIf e.Error IsNot Nothing Then
                _bnEsci.Text = "ESCI"
                Msg.Err(GestioneErrori.TraceErr(e.Error, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Else
                _bn_ordini.Enabled = True

                _pct_Qta.Visible = False
                _pct_ok_ins.Visible = True
                _pct_Ins.Visible = False

                _lbl_info.Visible = True
                _lbl_info.ForeColor = Color.GreenYellow
                _lbl_info.Text = "GENERAZIONE ORDINE CONCLUSA"
                Me._bnEsci.Text = "ESCI"

                ' Exceptions from the error check or the document step are caught below, so in
                ' that case the order is not opened automatically.
                Me.segnalaEventualiErroriGenerazione()
                ' Opens the new order straight away by reusing the button handler, which raises
                ' ORDINI_FAST_APRI_ORDINI and closes the form.
                Me._bn_ordini_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Calls SP_SELECT_FORNITORE_ORDINI_FAST with the button id as the only input and 13 output
    ''' parameters, then copies them into the form fields. It returns True only when no exception
    ''' occurs; on failure it shows the error and returns False, which makes DoWork stop.
    ''' </summary>
    Private Function recuperaParametriOrdine(ByVal id As Int64) As Boolean

        Dim retValue As Boolean = False
        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim params() As SqlParameter = New SqlParameter(13) {}

            params(0) = GetPar__IN("@id", id, SqlDbType.BigInt, 0)
            params(1) = GetPar_OUT("@codfornitore", "", SqlDbType.NChar, 16)
            params(2) = GetPar_OUT("@tiporiordino", 0, SqlDbType.TinyInt, 0)
            params(3) = GetPar_OUT("@tipodocumentoStampa", 0, SqlDbType.TinyInt, 0)
            params(4) = GetPar_OUT("@nomePulsante", "", SqlDbType.VarChar, 30)
            params(5) = GetPar_OUT("@ggFabbisogno", 0, SqlDbType.Int, 0)
            params(6) = GetPar_OUT("@ggStatistica", 0, SqlDbType.Int, 0)
            params(7) = GetPar_OUT("@ggArrivo", 0, SqlDbType.Int, 0)
            params(8) = GetParDecimal_OUT("@castelletto", 0D, 18, 9, 0)
            params(9) = GetPar_OUT("@reintegro", False, SqlDbType.Bit, 0)
            params(10) = GetPar_OUT("@tipoStatVendite", False, SqlDbType.Bit, 0)
            params(11) = GetParDecimal_OUT("@aumentoPerc", 0D, 18, 9, 0)
            params(12) = GetPar_OUT("@soloCodiciNumerici", False, SqlDbType.Bit, 0)
            params(13) = GetPar_OUT("@abilitaStatVendite", False, SqlDbType.Bit, 0)

            Dim trns As SqlTransaction = Nothing
            Dim spName As String = "SP_SELECT_FORNITORE_ORDINI_FAST"
            Dim numRowsEff As Integer = 0

            EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

            ' @codfornitore is NChar(16), so the supplier code can come back padded with trailing
            ' spaces; it is passed on in that same form.
            _codFornitore = params(1).Value
            _tipoRiordino = params(2).Value
            _docStampa = params(3).Value
            _pulsante = params(4).Value
            _ggfab = params(5).Value
            _ggStat = params(6).Value
            _ggArr = params(7).Value
            _castelletto = params(8).Value
            _reintegro = params(9).Value
            _aumentoPerc = params(11).Value

            ' The bit outputs do not follow the field order: index 10 (@tipoStatVendite) feeds
            ' _tipoGgVenditaStatistica, 12 feeds _codiciTabacchiSoloNumerici, and 13
            ' (@abilitaStatVendite) feeds _abilitaVenditaStatistica.
            _tipoGgVenditaStatistica = params(10).Value
            _codiciTabacchiSoloNumerici = params(12).Value
            _abilitaVenditaStatistica = params(13).Value

            retValue = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Try
        Finally
            KillConn(cn)
        End Try

        Return retValue
    End Function


    Private Function inserisciTestataOrdine() As Boolean

        Dim retValue As Boolean = False
        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim params() As SqlParameter = New SqlParameter(7) {}

            params(0) = GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            params(1) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            params(2) = GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            params(3) = GetPar_OUT("@codeordine", "", SqlDbType.NChar, 16)
            params(4) = GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            params(5) = GetPar_OUT("@numeroOrdine", "", SqlDbType.BigInt, 0)
            'tipo Ordine valorizzato a 1: è il riordino
            params(6) = GetPar__IN("@tipoOrdine", 1, SqlDbType.TinyInt, 0)
            ' Seconds are dropped so the value fits the minute precision of SmallDateTime; at
            ' 14:07:45 the event time sent is 14:07:00.
            Dim dataEvento As New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, 0)
            params(7) = GetPar__IN("@dataevento", dataEvento, SqlDbType.SmallDateTime, 0)


            Dim trns As SqlTransaction = Nothing
            Dim spName As String = "SP_NEW_ORDINI_INSERT_ORDINE"
            Dim numRowsEff As Integer = 0

            EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

            If params(2).Value Then
                _codOrdine = params(3).Value
                _numeroOrdine = params(5).Value
                retValue = True
            Else
                Msg.Err("Creazione Nuovo Ordine Non Riuscita!", True, 0)
                Exit Try
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Try
        Finally
            KillConn(cn)
        End Try

        Return retValue
    End Function


    ''' <summary>
    ''' Runs the four generation procedures on one open connection, in this order: base tables,
    ''' composite items, reorder quantities, insertion of the products into the order. Before each
    ''' step it checks CancellationPending. Because that flag stays set once raised, a cancel skips
    ''' every remaining procedure. The last check returns at once.
    ''' </summary>
    Private Sub generaOrdine(ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)

        Dim pNotMoveOrdine As Boolean = False

        Dim cn As New SqlClient.SqlConnection

        Try

            ' If the workstation is already attached, nothing is switched. Otherwise it is
            ' switched here and _attivazioneEffettuata records that RunWorkerCompleted must switch
            ' it back.
            If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then
                pNotMoveOrdine = True
            Else
                If (DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)) Then
                    Me._attivazioneEffettuata = True
                End If
            End If


            ' If the workstation is still not attached after the switch attempt, the method
            ' returns without running any step and without setting e.Cancel.
            If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) = False Then Exit Sub

            Dim dataFine As Date = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            Dim dataInizio As Date = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)

            ' The start date is moved back _ggStat-1 days so that the window includes today: with
            ' _ggStat=30 it starts 29 days before today's midnight, giving 30 calendar days.
            dataInizio = dataInizio.AddDays((_ggStat - 1) * -1)

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()


            'STEP: CREAZIONE TABELLE BASI
            Dim params() As SqlParameter = New SqlParameter(9) {}

            params(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            params(1) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(2) = GetPar__IN("@datainizio", dataInizio, SqlDbType.SmallDateTime, 0)
            params(3) = GetPar__IN("@datafine", dataFine, SqlDbType.SmallDateTime, 0)
            params(4) = GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            ' @ggStatistica is a 1/0 switch taken from _abilitaVenditaStatistica, not the _ggStat
            ' day count.
            If _abilitaVenditaStatistica Then
                params(5) = GetPar__IN("@ggStatistica", 1, SqlDbType.Int, 0)
            Else
                params(5) = GetPar__IN("@ggStatistica", 0, SqlDbType.Int, 0)
            End If

            params(6) = GetPar__IN("@riordinaTutti", _chk_RiordinaTutti.Checked, SqlDbType.Bit, 0)
            params(7) = GetPar__IN("@generaDaLista", False, SqlDbType.Bit, 0)
            params(8) = GetPar__IN("@keyAz", AppParameters.Azienda(), SqlDbType.NChar, 3)
            params(9) = GetPar__IN("@includiVenditeMultiAz", _includiVenditeMultiAz, SqlDbType.Bit, 0)

            ' A cancel only skips this procedure; the code goes on to build the next step's
            ' parameters, where the next check skips that step too.
            If worker.CancellationPending Then
                e.Cancel = True
            Else
                ' Step code 0 reveals the statistics indicator. The short sleep follows each
                ' ReportProgress, before the step's procedure starts.
                worker.ReportProgress(0)
                System.Threading.Thread.Sleep(10)

                Dim trns As SqlTransaction = Nothing
                Dim spName As String = "SP_NEW_ORDINI_GENERAZIONE_CREAZIONE_TABELLE_BASI"
                Dim numRowsEff As Integer = 0

                EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

            End If


            'STEP: COMPOSTI
            params = New SqlParameter(1) {}

            params(0) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(1) = GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)

            If worker.CancellationPending Then
                e.Cancel = True
            Else
                worker.ReportProgress(1)
                System.Threading.Thread.Sleep(10)

                Dim trns As SqlTransaction = Nothing
                Dim spName As String = "SP_NEW_ORDINI_GENERAZIONE_GESTIONE_COMPOSTI"
                Dim numRowsEff As Integer = 0

                EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

            End If


            'STEP: QUANTITA' DA ORDINARE
            params = New SqlParameter(13) {}

            params(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            params(1) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(2) = GetPar__IN("@datainizio", dataInizio, SqlDbType.SmallDateTime, 0)
            params(3) = GetPar__IN("@datafine", dataFine, SqlDbType.SmallDateTime, 0)
            params(4) = GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            ' The closing-days parameter is always sent as 0 from this form.
            params(5) = GetPar__IN("@giornichiusuraperiodo", 0, SqlDbType.Int, 0)
            params(6) = GetPar__IN("@vendutoMediaParametrico", _tipoRiordino, SqlDbType.TinyInt, 0)
            params(7) = GetParDecimal__IN("@spesaMassima", _castelletto, 18, 9, 0)
            params(8) = GetPar__IN("@giorniPerMediaVenduto", _ggfab, SqlDbType.Int, 0)
            params(9) = GetPar__IN("@ggApprovigionamento", _ggArr, SqlDbType.Float, 0)
            params(10) = GetPar__IN("@noScortaSicurezza", _reintegro, SqlDbType.Bit, 0)
            params(11) = GetPar__IN("@ggFabbisogno", _ggfab, SqlDbType.Float, 0)
            params(12) = GetParDecimal__IN("@aumentoPerc", _aumentoPerc, 18, 9, 0)
            ' Taken from the checkbox at run time; the procedure uses it to decide whether
            ' quantities already being received count toward stock.
            params(13) = GetPar__IN("@includiQtaInRicezione", _chkConsideraOrdiniInRicezione.Checked, SqlDbType.Bit, 0)

            If worker.CancellationPending Then
                e.Cancel = True
            Else
                worker.ReportProgress(2)
                System.Threading.Thread.Sleep(10)

                Dim trns As SqlTransaction = Nothing
                Dim spName As String = "SP_NEW_ORDINI_GENERAZIONE_CALCOLA_QTA_RIORDINO"
                Dim numRowsEff As Integer = 0

                EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

            End If


            'STEP: INSERISCO GLI ARTICOLI IN ORDINE
            params = New SqlParameter(8) {}

            params(0) = GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            params(1) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            params(2) = GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
            params(3) = GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            params(4) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            If _abilitaVenditaStatistica Then
                params(5) = GetPar__IN("@ggStatistica", 1, SqlDbType.Int, 0)
            Else
                params(5) = GetPar__IN("@ggStatistica", 0, SqlDbType.Int, 0)
            End If
            ' Decimal places are fixed at 4 for the product insert.
            params(6) = GetPar__IN("@decimali", 4, SqlDbType.Int, 0)
            params(7) = GetPar__IN("@tipoGgStatistica", _tipoGgVenditaStatistica, SqlDbType.Bit, 0) 'giorni solari
            params(8) = GetPar__IN("@controlloCodiceFornitoreNumerico", _codiciTabacchiSoloNumerici, SqlDbType.Bit, 0) 'codici solo numerici

            ' Unlike the earlier steps, the final check returns immediately, and the cleanup in
            ' Finally still runs.
            If worker.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            worker.ReportProgress(3)
            System.Threading.Thread.Sleep(10)

            Dim trns2 As SqlTransaction = Nothing
            Dim spName2 As String = "SP_NEW_ORDINI_GENERAZIONE_INSERT_PRODOTTI_IN_ORDINE"
            Dim numRowsEff2 As Integer = 0

            EseguiSPInTransazione(cn, trns2, spName2, params, numRowsEff2)

        Catch ex As Exception
            ' Any failure in a step is reported here and e.Cancel is set, so RunWorkerCompleted
            ' takes the cancelled branch and deletes the partial order rows.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            e.Cancel = True
            Exit Try
        Finally
            KillConn(cn)
        End Try
    End Sub

    Private Sub segnalaEventualiErroriGenerazione()
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim params() As SqlParameter = New SqlParameter(1) {}

            params(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            params(1) = GetPar_OUT("@esito", False, SqlDbType.Bit, 0)

            Dim trns As SqlTransaction = Nothing
            Dim spName As String = "SP_NEW_ORDINI_CHECK_BUGS"
            Dim numRowsEff As Integer = 0

            EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

            If params(1).Value Then
                Me.frmBugsOrdine = New A194_New_Ordini_Bugs(Me, Nothing, 0, 0, _codOrdine, _numeroOrdine)

                If Msg.Question("Sono Presenti Errori nella generazione, VISUALIZZARLI ?", True, 0) Then
                    Me.frmBugsOrdine.ShowDialog(Me)
                Else
                    ' This is the bug form's own eliminaLogBugs, called on the instance just
                    ' created, not the private method of this class.
                    Me.frmBugsOrdine.eliminaLogBugs()
                End If

                If Not IsNothing(Me.frmBugsOrdine) Then
                    Me.frmBugsOrdine.Dispose()
                End If

            End If

            If _docStampa <> 0 Then
                ' creaDocumento returns True only for _docStampa 4 with a file written. Every
                ' other non-zero value, and an empty order, ends in this exception.
                If Not Me.creaDocumento Then
                    Throw New Exception("Impossibile creare il documento N°" & _numeroOrdine)
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Me.frmBugsOrdine = Nothing
            KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Produces the print document chosen by _docStampa. Only case 4 acts: it writes the Excel file
    ''' and reports the full path, or reports that the order has no rows. Return code 0 (an
    ''' exception inside the export) also lands in the no-rows message. Every other case leaves the
    ''' result False.
    ''' </summary>
    Function creaDocumento() As Boolean
        Dim retVal As Boolean = False
        Try

            Select Case _docStampa
                Case 1

                Case 2

                Case 3

                Case 4

                    If Me.CreateFileXlsxOrdByCodOrdine = 1 Then
                        Msg.Info("Il File Excel è stato creato in : " & vbNewLine & _
                                 _VG_percorso_file_excel & _VG_file_excel, True, 0)
                        retVal = True
                    Else
                        'msg Nessuna Riga presente
                        Msg.Err("Nessuna Riga nell'ordine presente!", True, 0)
                    End If
                Case 5

                Case 6

            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Deletes the generation error log for _codOrdine through SP_NEW_ORDINI_DELETE_BUGS;
    ''' exceptions are rethrown to the caller.
    ''' </summary>
    Private Sub eliminaLogBugs()
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim params() As SqlParameter = New SqlParameter(0) {}

            params(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)

            Dim trns As SqlTransaction = Nothing
            Dim spName As String = "SP_NEW_ORDINI_DELETE_BUGS"
            Dim numRowsEff As Integer = 0

            EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the rows generated for _codOrdine after a user cancel or a failed step. It is called
    ''' from the cancelled branch of RunWorkerCompleted, which also catches anything rethrown here.
    ''' </summary>
    Private Sub eliminaRigheOrdineForAbort()
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim params() As SqlParameter = New SqlParameter(0) {}

            params(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)

            Dim trns As SqlTransaction = Nothing
            Dim spName As String = "SP_NEW_ORDINI_DELETE_RIGHE_FOR_ABORT_UTENTE"
            Dim numRowsEff As Integer = 0

            EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(cn)
        End Try
    End Sub

    Private Function isCentraleForMultiAz() As Boolean
        Dim retvalue As Boolean = False

        Try
            Using cn As New SqlConnection(GestioneDB.CNS(0))
                cn.Open()

                Dim params() As SqlParameter = New SqlParameter(0) {}
                params(0) = GetPar_OUT("@esito", False, SqlDbType.Bit, 0)

                EseguiSPInTransazione(cn, Nothing, "SP_MULTIAZ_READ_SETTINGS", params, 0)

                retvalue = CBool(params(0).Value)
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return retvalue
    End Function

    ''' <summary>
    ''' Return codes: 1 means the file was written, 2 means the order has no rows to export, and 0
    ''' means an exception was traced but not shown to the user. The function returns 1 unless one
    ''' of the other paths overwrites it.
    ''' </summary>
    Public Function CreateFileXlsxOrdByCodOrdine() As Int16

        CreateFileXlsxOrdByCodOrdine = 1

        Try
            Dim dtTABELLA As DataTable
            ' RecuperaDatiFileXlsx returns an empty table when its query fails, so a query failure
            ' ends as code 2 here.
            dtTABELLA = RecuperaDatiFileXlsx()

            Dim tableRowsQta() As DataRow
            tableRowsQta = dtTABELLA.Select()
            If tableRowsQta.Length > 0 Then 'se è presente almeno 1 riga nel carrello, creo il file

                Dim dir As String = AppParameters.PercorsoLogista
                Dim name As String = AppParameters.NomeFileLogista
                Dim estens As String = ".xls"

                Dim ef = New ExcelFile
                Dim ws = ef.Worksheets.Add("Lista")

                ' Writes the table at A1 with its column names as the header row.
                ws.InsertDataTable(dtTABELLA, "A1", True)


                If Not System.IO.Directory.Exists(dir) Then
                    System.IO.Directory.CreateDirectory(dir)
                End If

                ' The format has no zero padding, so the time part at 14:07:05 becomes 1475.
                Dim dataOra As String = Now.ToString("yyyy-M-d Hms")
                ' dir is concatenated directly with the name, so PercorsoLogista must end with a
                ' path separator. The name follows the pattern name_number -- date-time.xls.
                ef.SaveXls(dir & name & "_" & _numeroOrdine.ToString & " -- " & dataOra & estens)

                ' Only the file name is stored here; creaDocumento puts _VG_percorso_file_excel in
                ' front of it when it reports where the file is.
                _VG_file_excel = name & "_" & _numeroOrdine.ToString & " -- " & dataOra & estens


            Else
                'msg errore file excel non creato
                CreateFileXlsxOrdByCodOrdine = 2 'ERRORE recupera dati

                Exit Function
            End If


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            CreateFileXlsxOrdByCodOrdine = 0
        End Try

    End Function


    ''' <summary>
    ''' Loads the order body for the export through SP_NEW_ORDINI_GET_CORPO_FOR_LOGISTA, for all
    ''' customers and order type 1 (reorder). On any error it shows the message and returns the
    ''' empty table created above.
    ''' </summary>
    Private Function RecuperaDatiFileXlsx() As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim dt As New DataTable("TABELLA")
        Try

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()


            Dim params() As SqlParameter = New SqlParameter(5) {}


            params(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            params(1) = GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' The category comes from another procedure call. An exception there is rethrown and
            ' caught by this method's Catch.
            params(2) = GetPar__IN("@denCatTabacchi", selectImpostazioniGenerali(), SqlDbType.VarChar, 200)
            params(3) = GetPar__IN("@codCliente", "TUTTI", SqlDbType.NChar, 16)
            ' When the checkbox is ticked, lines with zero quantity are asked to be excluded from
            ' the export.
            params(4) = GetPar__IN("@escludiValoriAZero", chk_EscludiQtaZero.Checked, SqlDbType.Bit, 0)
            params(5) = GetPar__IN("@tipoOrdine", 1, SqlDbType.TinyInt, 0)


            Dim trns As SqlTransaction = Nothing

            FillDataTableBySPInTransazione(cn, trns, "SP_NEW_ORDINI_GET_CORPO_FOR_LOGISTA", params, dt)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Try
        Finally
            KillConn(cn)
        End Try

        Return dt
    End Function

    Private Function selectImpostazioniGenerali() As String
        Dim _Categoria As String = ""
        Dim cn As New SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim params() As SqlParameter = New SqlParameter(4) {}

            params(0) = GetPar_OUT("@categoria", "", SqlDbType.VarChar, 200)
            params(1) = GetPar_OUT("@percorsoLogista", "", SqlDbType.VarChar, 8000)
            params(2) = GetPar_OUT("@Fornitore", "", SqlDbType.VarChar, 200)
            params(3) = GetPar_OUT("@Articolo", "", SqlDbType.VarChar, 100)
            params(4) = GetPar_OUT("@statoInvioNewProdotti", "", SqlDbType.Char, 1)

            Dim trns As SqlTransaction = Nothing
            Dim spName As String = "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI"
            Dim numRowsEff As Integer = 0

            EseguiSPInTransazione(cn, trns, spName, params, numRowsEff)

            'adesso ho letto il parametro
            _Categoria = params(0).Value

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(cn)
        End Try
        Return _Categoria
    End Function

    ''' <summary>
    ''' Also called directly from RunWorkerCompleted with Nothing arguments. It raises the
    ''' open-order event with the order code, supplier and number, then sets _chiudi so that
    ''' FormClosing lets the form close.
    ''' </summary>
    Private Sub _bn_ordini_Click(sender As Object, e As EventArgs) Handles _bn_ordini.Click
        Try
            RaiseEvent ORDINI_FAST_APRI_ORDINI(_codOrdine, _codFornitore, _numeroOrdine)
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
