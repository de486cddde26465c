''' <summary>
''' Order-notes window that loads one order's summary figures, document number and date, notes,
''' delivery place and reason code through stored procedures, lets the user edit the editable parts
''' and writes them back. The constructor stores the order keys, and Load then calls riempicontrolli
''' to fill the controls and read the current reason. The exit and print buttons both call salvaNote
''' first. Printing builds a report table from the current control values through GetNote, which
''' also sets the supplier name used as a report parameter. The deleted-products and reason combos
''' are refilled on each drop-down, each paired with a string array indexed like the combo items.
''' </summary>
Public Class A193_New_Ordini_Note
    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed, so it lives exactly as long as the
    ''' open window.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing '0 GLOBAL VARIABLE

    Private Const NOMEFORM As String = "A193_New_Ordini_Note"
    Private Const MSGPREFX As String = "XXXX" ' x codice errore: guid?

    ' **********************************
    ' TEMPLATE: M1_TMP_DETTAGLIO_IMP.vb
    ' **********************************

#Region "Inizializzazione"
    ''' <summary>
    ''' Window settings: with no MDI container the two offsets are forced to 0 before the rescaler
    ''' reads them.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Stays False until the exit button has saved the notes, and while False every close request
    ''' is cancelled in FormClosing.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' Order keys received by the constructor and passed to the stored procedures.
    ''' </summary>
    Private _codOrdine As String = ""
    Private _tipoOrdine As Byte = 0
    Private _fornitore As String = ""
    Private _nomeFornitore As String = ""
    Private _numeroOrdine As Long = 0
    ''' <summary>
    ''' Parallel to _cmbProdEliminati: slot i holds the code of combo item i.
    ''' </summary>
    Private _listaProdEliminati() As String = Nothing
    Private _codCliente = ""
    Private _cliente = ""
    ''' <summary>
    ''' Set from column 15 on load and from the combo's selected index afterwards; GetNote turns 0,
    ''' 1 and 2 into the printed labels.
    ''' </summary>
    Private _tipoDoc As Integer = 0 'TIPO ORDINE
    ''' <summary>
    ''' Parallel to _cmbCausali: slot 0 is the blank item, and each following slot holds the reason
    ''' code of the matching combo item.
    ''' </summary>
    Private _listaCausali() As String = Nothing
    ''' <summary>
    ''' Exposed to callers through causaleOnDemand; empty means no reason chosen.
    ''' </summary>
    Private _codCausale As String = String.Empty


    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
                   ByVal codOrdine As String, ByVal tipoOrdine As Byte, numeroOrdine As Long, ByVal fornitore As String, _
                   ByVal codCliente As String, ByVal cliente As String)
        ' Any failure here is shown by Msg.Err rather than raised, so the form can still be built
        ' with default order keys.
        Try
            ' La chiamata è richiesta dalla Finestra Progettazione.
            InitializeComponent()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' Add any initialization after the InitializeComponent() call.
            With Me
                ' The 704 x 500 size set here is passed again as the last two rescaler arguments.
                .Width = 704
                .Height = 500
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(150, 100)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no MDI parent, the title and border offsets given to the rescaler below
                    ' carry no MDI shift.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Scales the form from a 1024 x 768 reference, adding the MDI offsets to the
            ' title-height and border-width values.
            Me._CLSrescaleForm = New Retail.RidimensionamentoForm( _
                Me, _
                1024, _
                768, _
                _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                _VG_SCALING_bordoHeightFTW, _
                _VG_SCALING_offsetFonts, _
                _VG_SCALING_antisbordo, _
                704, _
                500 _
                )
            '
            CaricaImmagini()
            CaricaTesti()
            '

            If _VG_errMode = enErrorMode.eM_Debug Then

            Else

            End If

            ' The keys are stored here, before the form is shown; Load, which runs later when the
            ' form is shown, reads them in riempicontrolli.
            Me._codOrdine = codOrdine
            Me._tipoOrdine = tipoOrdine
            Me._fornitore = fornitore
            Me._numeroOrdine = numeroOrdine
            Me._codCliente = codCliente
            Me._cliente = cliente

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaTesti()
    End Sub

#End Region

#Region "Form Event Handler"
    Private Sub A193_New_Ordini_Note_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Necessario in quanto premendo la X parte la validazione (controllo dati) della texbox e di conseguenza un messaggio che da errore
        If Not _chiudi Then e.Cancel = True
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Frees the rescaler, then asks for memory cleanup; if that reports failure, the
            ' thrown exception is caught and shown.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' esegue pulitura memoria
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _bn_esci_Click(sender As System.Object, e As System.EventArgs) Handles _bn_esci.Click
        Try
            ' salvaNote shows its own errors, so the window still closes after a failed save once
            ' the message is shown.
            salvaNote()
            ' Setting the flag before Close lets FormClosing allow this close.
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


#End Region

#Region "riempicontrolli"
    Private Sub A193_New_Ordini_Note_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            ' The reason combo and label are shown only when the on-demand reasons setting is
            ' "SI", in any letter case; they stay disabled for order type 3.
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                Me._cmbCausali.Visible = True
                Me._cmbCausali.Enabled = IIf(Me._tipoOrdine = 3, False, True)
                Me._lblCausali.Visible = True
            End If
            riempicontrolli()

            ' Title is padded with leading spaces before the selected customer name.
            Me.Text = "         Cliente Selezionato : " & Me._cliente

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Runs SP_NEW_ORDINI_SELECT_NOTE_ORDINE for the order and customer and copies columns 0 to 16
    ''' into the controls; if several rows come back, the last one wins.
    ''' </summary>
    Private Sub riempicontrolli()
        Dim conn As New System.Data.SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try

            Dim params() As System.Data.SqlClient.SqlParameter

            '--> creo connessione
            conn.ConnectionString = CNS(0)
            '--> apro connessione
            conn.Open()

            '--> fillo parametri input e output
            ReDim params(4)
            params(0) = GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)
            params(1) = GetPar__IN("@tipoOrdine", Me._tipoOrdine, SqlDbType.TinyInt)
            params(2) = GetPar__IN("@codCliente", Me._codCliente, SqlDbType.NChar, 16)
            params(3) = GetPar_OUT("@CAUSALE", String.Empty, SqlDbType.NChar, 16)
            params(4) = GetPar_OUT("@DENCAUSALE", String.Empty, SqlDbType.NVarChar, 4000)

            FillReaderBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_SELECT_NOTE_ORDINE", params, reader)

            While reader.Read() = True
                Me._txtCodAz.Text = reader(0).ToString()
                Me._txtdataCreazione.Text = reader(1).ToString()
                Me._txtdataSpedizione.Text = reader(2).ToString()
                Me._txtdataEvasione.Text = reader(3).ToString()
                ' Counters are cast to Integer and stored as text; the keypress handler below
                ' blocks typing into these fields, so GetNote can parse them back.
                Me._txt_nclienti.Text = CType(reader(4), Integer)
                Me._txtLastUser.Text = reader(5).ToString()
                Me._txt_prodaut.Text = CType(reader(6), Integer)
                Me._txt_prodman.Text = CType(reader(7), Integer)
                Me._txt_prodmod.Text = CType(reader(8), Integer)
                Me._txtprodDel.Text = CType(reader(9), Integer)
                ' "0.#########" keeps up to nine decimals and drops trailing zeros: 12.50 shows
                ' "12.5" and 3 shows "3".
                Me._txt_valAcq.Text = Format(CType(reader(10), Decimal), "0.#########")
                Me._txt_valven.Text = Format(CType(reader(11), Decimal), "0.#########")
                Me._txtNotes.Text = reader(12).ToString()
                '--------------------------------------------------------------
                ' *** DATA DDT
                '--------------------------------------------------------------
                Me._txtnDdt.Text = reader(13).ToString()
                ' An empty document number disables both pickers and resets them to today,
                ' matching the rule _txtnDdt_KeyUp applies while typing.
                If reader(13).ToString() = "" Then
                    Me._dtp_ddt.Enabled = False
                    Me._dtp_ddt.Value = Now.Date
                    Me._dtp_ora_ddt.Enabled = False
                    Me._dtp_ora_ddt.Value = Now.Date
                Else
                    Me._dtp_ddt.Enabled = True
                    Me._dtp_ora_ddt.Enabled = True
                    ' Both pickers take the same column 14 value: one shows its date part and the
                    ' other its time part, and salvaNote and GetNote put them back together.
                    Me._dtp_ddt.Value = CType(reader(14), Date)
                    Me._dtp_ora_ddt.Value = CType(reader(14), Date)
                End If
                '--------------------------------------------------------------

                Me._tipoDoc = reader(15).ToString()
                If Me._tipoDoc = 1 Then
                    Me._cmb_tipoDoc.Text = "DDT"
                ElseIf Me._tipoDoc = 2 Then
                    Me._cmb_tipoDoc.Text = "FATTURA ACQUISTO"
                Else
                    Me._cmb_tipoDoc.Text = "------"
                End If

                Me._txt_LuogoConsegnaMerce.Text = reader(16).ToString()

            End While

            ' The reader is closed before params(3) and params(4) are read, because ADO.NET output
            ' parameter values are only available once the reader is closed.
            reader.Close()
            reader = Nothing

            Me._codCausale = CType(params(3).Value, String)
            ' The description is trimmed for display, while the code is kept as returned.
            Me._cmbCausali.Text = Trim(CType(params(4).Value, String))

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(conn)
        End Try

    End Sub

#End Region

    'controllo sui input nelle text
    Private Sub _txt_disable_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _txtdataSpedizione.KeyPress, _txtCodAz.KeyPress, _txtdataEvasione.KeyPress, _txt_nclienti.KeyPress, _txtdataCreazione.KeyPress, _txtLastUser.KeyPress, _txt_prodaut.KeyPress, _txt_prodman.KeyPress, _txt_prodmod.KeyPress, _txtprodDel.KeyPress, _txt_valAcq.KeyPress, _txt_valven.KeyPress
        Try
            ' Replacing the character with Chr(0) swallows each key, so these summary fields
            ' cannot be edited by typing.
            Dim asciiChar As Short = Asc(e.KeyChar)
            asciiChar = 0
            e.KeyChar = Chr(asciiChar)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


#Region "ddt"
    Private Sub _txtnDdt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _txtnDdt.KeyPress
        Try
            If _VG_ADHOC_EXP_ORDINI.ToUpper = "SI" Then
                ' With the ad-hoc export setting "SI", a document number whose trimmed length has
                ' reached 10 shows a notice and drops the key.
                If (Me._txtnDdt.Text.Trim.Length = 10) Then
                    Msg.Info("-- Impostazione AdHoc --" & vbCrLf & " Lunghezza Max. Raggiunta!")
                    Dim asciiChar As Short = Asc(e.KeyChar)
                    asciiChar = 0
                    e.KeyChar = Chr(asciiChar)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub _txtnDdt_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtnDdt.KeyUp
        Try


            ' Keeps the pickers in step with the number field: empty means disabled and reset to
            ' today, otherwise enabled with their values kept.
            If Me._txtnDdt.Text.Trim.Length = 0 Then
                Me._dtp_ora_ddt.Enabled = False
                Me._dtp_ddt.Enabled = False
                Me._dtp_ddt.Value = Now.Date
                Me._dtp_ora_ddt.Value = Now.Date
            Else
                Me._dtp_ddt.Enabled = True
                Me._dtp_ora_ddt.Enabled = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#End Region

#Region "prodotti eliminati"
    Private Sub _cmbProdEliminati_DropDown(sender As Object, e As System.EventArgs) Handles _cmbProdEliminati.DropDown
        Dim conn As New System.Data.SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        ' The list and the items are rebuilt on each drop-down, so both start empty here, outside
        ' the Try.
        Me._listaProdEliminati = Nothing
        Me._cmbProdEliminati.Items.Clear()
        Try

            Dim params() As System.Data.SqlClient.SqlParameter

            '--> creo connessione
            conn.ConnectionString = CNS(0)
            '--> apro connessione
            conn.Open()

            '--> fillo parametri input e output
            ReDim params(0)
            params(0) = GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)

            FillReaderBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTI_ELIMINATI", params, reader)

            While reader.Read() = True

                'aggiorno l'array che corrisponde alle righe della dgv

                Me.aggiungiElementoMatriceStringhe(Me._listaProdEliminati)
                ' Grows the array by one slot, then fills the new last slot with the code from
                ' column 0, keeping its index equal to that of the combo item added next from
                ' column 1.
                Me._listaProdEliminati(UBound(Me._listaProdEliminati)) = CType(reader(0), String)
                Me._cmbProdEliminati.Items.Add(reader(1).trim)

            End While

            reader.Close()
            reader = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' The connection is released here even if reading fails, while the reader is closed
            ' only on the normal path.
            KillConn(conn)
        End Try
    End Sub
#End Region

#Region "tipo documento"
    Private Sub _cmb_tipoDoc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles _cmb_tipoDoc.SelectedIndexChanged
        Try
            If Me._cmb_tipoDoc.SelectedIndex > -1 Then
                ' Uses the item position as the type code, so the combo items must stay in the
                ' order "------", DDT, FATTURA ACQUISTO to match codes 0, 1 and 2.
                Me._tipoDoc = Me._cmb_tipoDoc.SelectedIndex
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

#End Region

#Region "STAMPA NOTE ORDINE"
    Private Sub _bn_Stampa_Click(sender As System.Object, e As System.EventArgs) Handles _bn_Stampa.Click
        Try
            ' Saves first so the stored notes match what is printed; the report itself is built
            ' from the control values by GetNote.
            salvaNote()
            generazioneReportNote()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    Private Sub generazioneReportNote()
        Try
            Dim parRep() As Retail._Strutture.ParametroReport
            Dim ds_RPT As DataSet
            Dim frmRPT_V As NuovaReportViewer
            Dim percorso As String

            ds_RPT = New DataSet("SETDATI")
            ' GetNote must run before the report parameters are built, because it fills
            ' _nomeFornitore, which parRep(2) reads.
            ds_RPT.Tables.Add(GetNote())

            ' GetNote returns its named table even after an error, so a failed or empty query ends
            ' here without opening a viewer.
            If ds_RPT.Tables("RPT_NEW_ORDINI_NOTE").Rows.Count = 0 Then
                Exit Sub
            End If

            ReDim parRep(2)
            parRep(0).NomeCampo = "nomeRagioneSociale"
            parRep(0).Valore = AppParameters.Proprietario

            parRep(1).NomeCampo = "nOrdine"
            parRep(1).Valore = Me._numeroOrdine

            parRep(2).NomeCampo = "fornitore"
            parRep(2).Valore = Me._nomeFornitore


            frmRPT_V = New NuovaReportViewer


            percorso = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_NOTE.rpt"
            ' The dataset's table name RPT_NEW_ORDINI_NOTE and the three parameter names are what
            ' the report template receives.
            frmRPT_V.VisualizzaReport(percorso, parRep, ds_RPT, "")

            ' Opens as a dialog owned by this form, blocking it until the viewer closes.
            frmRPT_V.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Sends the current control values to SP_NEW_ORDINI_PRINT_NOTE and returns its rows as
    ''' RPT_NEW_ORDINI_NOTE; on error it shows the message and returns the table empty.
    ''' </summary>
    Private Function GetNote() As DataTable
        Dim dt As New System.Data.DataTable("RPT_NEW_ORDINI_NOTE")
        Dim conn As New System.Data.SqlClient.SqlConnection
        Try

            Dim params() As System.Data.SqlClient.SqlParameter

            Dim dataDdt As String
            Dim stringaCheck As String

            ' Each CheckState turns into its numeric digit, 0 unchecked, 1 checked, 2
            ' indeterminate, giving 15 characters in box order; with only boxes 1 and 3 checked it
            ' reads "101000000000000".
            stringaCheck = CType(Me._chk_1.CheckState, String) & CType(Me._chk_2.CheckState, String) & CType(Me._chk_3.CheckState, String) & _
             CType(Me._chk_4.CheckState, String) & CType(Me._chk_5.CheckState, String) & CType(Me._chk_6.CheckState, String) & _
             CType(Me._chk_7.CheckState, String) & CType(Me._chk_8.CheckState, String) & CType(Me._chk_9.CheckState, String) & _
             CType(Me._chk_10.CheckState, String) & CType(Me._chk_11.CheckState, String) & CType(Me._chk_12.CheckState, String) & _
             CType(Me._chk_13.CheckState, String) & CType(Me._chk_14.CheckState, String) & CType(Me._chk_15.CheckState, String)

            '--> creo connessione
            conn.ConnectionString = CNS(0)
            '--> apro connessione
            conn.Open()

            ' Joins the date from _dtp_ddt and the time from _dtp_ora_ddt as dd/MM/yyyy HH:mm:ss
            ' with zero padding; day 5, month 3, 9:07:03 gives "05/03/yyyy 09:07:03".
            dataDdt = Format(Me._dtp_ddt.Value.Day, "00").ToString() & "/" & Format(Me._dtp_ddt.Value.Month, "00").ToString() & "/" & Format(Me._dtp_ddt.Value.Year, "0000").ToString() & " " & Format(Me._dtp_ora_ddt.Value.Hour, "00").ToString() & ":" & Format(Me._dtp_ora_ddt.Value.Minute, "00").ToString() & ":" & Format(Me._dtp_ora_ddt.Value.Second, "00").ToString()

            ReDim params(18)
            params(0) = GetPar__IN("@stringaCheck", stringaCheck, SqlDbType.NChar, 15)
            params(1) = GetPar__IN("@codAZ", Me._txtCodAz.Text, SqlDbType.NChar, 3)
            params(2) = GetPar__IN("@dataCreazione", Me._txtdataCreazione.Text, SqlDbType.VarChar, 50)
            params(3) = GetPar__IN("@dataSpedizione", Me._txtdataSpedizione.Text, SqlDbType.VarChar, 50)
            params(4) = GetPar__IN("@dataEvasione", Me._txtdataEvasione.Text, SqlDbType.VarChar, 50)
            ' These casts parse the counters riempicontrolli filled; if they are empty, the
            ' exception is caught and the empty table is returned.
            params(5) = GetPar__IN("@nclienti", CType(Me._txt_nclienti.Text, Integer), SqlDbType.Int)
            params(6) = GetPar__IN("@LastUser", Me._txtLastUser.Text, SqlDbType.VarChar, 100)
            params(7) = GetPar__IN("@nDoc", Me._txtnDdt.Text, SqlDbType.VarChar, 50)
            params(8) = GetPar__IN("@data_Doc", dataDdt, SqlDbType.VarChar, 50)
            params(9) = GetPar__IN("@Notes", Me._txtNotes.Text, SqlDbType.VarChar)
            params(10) = GetPar__IN("@prodaut", CType(Me._txt_prodaut.Text, Integer), SqlDbType.Int)
            params(11) = GetPar__IN("@prodman", CType(Me._txt_prodman.Text, Integer), SqlDbType.Int)
            params(12) = GetPar__IN("@prodmod", CType(Me._txt_prodmod.Text, Integer), SqlDbType.Int)
            params(13) = GetPar__IN("@prodDel", CType(Me._txtprodDel.Text, Integer), SqlDbType.Int)
            params(14) = GetParDecimal__IN("@valAcq", CType(Me._txt_valAcq.Text, Decimal), 19, 8, 0)
            params(15) = GetParDecimal__IN("@valven", CType(Me._txt_valven.Text, Decimal), 19, 8, 0)
            params(16) = GetPar__IN("@fornitore", Me._fornitore, SqlDbType.NChar, 16)
            params(17) = GetPar_OUT("@nomeFornitore", "", SqlDbType.VarChar, 200)
            ' Maps the type code to the printed label; note the printed "D.D.T." differs from the
            ' "DDT" combo text.
            Select Case Me._tipoDoc
                Case 0
                    params(18) = GetPar__IN("@tipoDoc", "------", SqlDbType.VarChar, 100)
                Case 1
                    params(18) = GetPar__IN("@tipoDoc", "D.D.T.", SqlDbType.VarChar, 100)
                Case 2
                    params(18) = GetPar__IN("@tipoDoc", "FATTURA ACQUISTO", SqlDbType.VarChar, 100)
            End Select

            FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_PRINT_NOTE", params, dt)

            ' The supplier name comes back as an output parameter and is read after the table has
            ' been filled.
            Me._nomeFornitore = CType(params(17).Value, String)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(conn)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Writes the document number, date, notes, type code and delivery place through
    ''' SP_NEW_ORDINI_INSERT_NOTE_ORDINE; errors are shown here and not passed to the caller.
    ''' </summary>
    Private Sub salvaNote()
        Dim conn As New System.Data.SqlClient.SqlConnection
        Try

            Dim params() As System.Data.SqlClient.SqlParameter
            Dim dataDDT As Date

            '--> creo connessione
            conn.ConnectionString = CNS(0)
            '--> apro connessione
            conn.Open()

            ' Builds day/month/year plus time as text and converts it with the current culture, so
            ' it relies on a culture that reads the day before the month.
            dataDDT = CType(Me._dtp_ddt.Value.Day.ToString() & "/" & Me._dtp_ddt.Value.Month.ToString() & "/" & Me._dtp_ddt.Value.Year.ToString() & " " & Me._dtp_ora_ddt.Value.Hour.ToString() & " :" & Me._dtp_ora_ddt.Value.Minute.ToString() & " :" & Me._dtp_ora_ddt.Value.Second.ToString(), Date)

            '--> fillo parametri input e output
            ReDim params(5)
            params(0) = GetPar__IN("@codOrdine", Me._codOrdine, SqlDbType.NChar, 16)
            params(1) = GetPar__IN("@nddt", Me._txtnDdt.Text.Trim, SqlDbType.VarChar, 50)
            ' SmallDateTime stores only whole minutes, so the seconds from the time picker are
            ' rounded by SQL Server.
            params(2) = GetPar__IN("@dataddt", dataDDT, SqlDbType.SmallDateTime)
            params(3) = GetPar__IN("@note", Me._txtNotes.Text.Trim, SqlDbType.VarChar, 4000)
            params(4) = GetPar__IN("@tipoDoc", Me._tipoDoc, SqlDbType.Int)
            params(5) = GetPar__IN("@luogoConsegna", Me._txt_LuogoConsegnaMerce.Text.Trim, SqlDbType.NVarChar, 1000)

            EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_INSERT_NOTE_ORDINE", params, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(conn)
        End Try
    End Sub

#End Region

#Region "Lista Matrici"
    ''' <summary>
    ''' Adds one empty slot at the end, keeping existing values: Nothing becomes a one-slot array
    ''' (index 0), and an array with UBound 2 grows to UBound 3.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim indiceLista As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            indiceLista = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(indiceLista)

    End Sub
    ''' <summary>
    ''' Linear search that returns the index of the first exact match, or -1 when nothing matches or
    ''' the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim indiceLista As Integer = -1
        Dim i As Integer
        If Not IsNothing(matriceStringhe) Then
            For i = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    indiceLista = i
                    Exit For
                End If
            Next
        End If
        Return indiceLista
    End Function
#End Region

#Region "Lista causali ON DEMAND"
    ''' <summary>
    ''' Reason code read from the order on load or chosen in the combo; it is empty when none is set
    ''' or the blank item is selected.
    ''' </summary>
    Public ReadOnly Property causaleOnDemand As String
        Get
            Return Me._codCausale
        End Get
    End Property

    Private Sub _cmbCausali_DropDown(sender As Object, e As System.EventArgs) Handles _cmbCausali.DropDown
        Dim conn As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing
        Me._listaCausali = Nothing
        Me._cmbCausali.Items.Clear()
        ' A blank combo item and a blank array slot 0 are added together so combo index and array
        ' index stay aligned from the start.
        Me._cmbCausali.Items.Add(String.Empty)
        Me.aggiungiElementoMatriceStringhe(Me._listaCausali)
        Me._listaCausali(0) = String.Empty
        Try

            '--> creo connessione
            conn.ConnectionString = CNS(0)
            '--> apro connessione
            conn.Open()

            '--> fillo parametri input e output
            FillReaderBySPInTransazione(conn, Nothing, "SP_CAUSALI_ON_DEMAND_SELECT", Nothing, reader)

            While reader.Read() = True

                Me.aggiungiElementoMatriceStringhe(Me._listaCausali)
                ' Column 1 (the code) goes into the array and column 0 (the description, trimmed)
                ' into the combo at the same index.
                Me._listaCausali(UBound(Me._listaCausali)) = reader(1)
                Me._cmbCausali.Items.Add(reader(0).trim)

            End While


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' Here the reader is closed in Finally, so it is released even if reading fails
            ' partway.
            If reader IsNot Nothing Then reader.Close()
            reader = Nothing
            KillConn(conn)
        End Try
    End Sub
    Private Sub _cmbCausali_selected(sender As Object, e As System.EventArgs) Handles _cmbCausali.SelectedIndexChanged
        Try
            Me._codCausale = String.Empty
            ' Index 0 is the blank item and -1 means nothing selected; both leave _codCausale
            ' empty.
            If Me._cmbCausali.SelectedIndex <= 0 Then
                Exit Sub
            End If
            ' Index 2, for example, picks the code stored for the second row returned by
            ' SP_CAUSALI_ON_DEMAND_SELECT.
            Me._codCausale = Me._listaCausali(Me._cmbCausali.SelectedIndex)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

#End Region

End Class
