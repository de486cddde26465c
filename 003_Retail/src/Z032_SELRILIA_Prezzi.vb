' Edits a price table for seven item types, each priced over five sectors and five seasons, and
' writes the whole table back to the database. The constructor sizes the form and calls
' INIZIALIZZA, which loads every stored price into the shared array _MATRICE_Prezzi and paints the
' grid. The checked radio button sets _objTypeInModifica, which picks the 5x5 slice that the grid
' shows and that every edit writes. Cell edits, the single-price fill and the min-to-max ramp read
' values through the V006_CommonKeypad dialog, whose events fill two buffer fields. _btnChiudi
' saves and closes; _btnAnnulla reloads and closes without saving.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class Z032_SELRILIA_Prezzi

#Region "Classi e Variabili generali"

    ''' <summary>
    ''' Built at the end of the constructor and disposed in Me_FormClosed.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "Z032_SELRILIA_Prezzi"
    Private Const MSGPREFX As String = "????"

    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Assigned only after InitializeComponent, so while the designer code checks a radio button
    ''' this is still Nothing and _rdbOggetto_CheckedChanged skips the grid refresh. A caller passed
    ''' as Nothing turns that refresh off for the form's whole life.
    ''' </summary>
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Both offsets are forced to zero when there is no MDI container, before they reach the
    ''' rescaler.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D

    ''' <summary>
    ''' Indexed as (type index 0..6, sector 0..4, season 0..4); the season index is the stored
    ''' IDSTAGIONE plus 2.
    ''' </summary>
    Dim _MATRICE_Prezzi(6, 4, 4) As Decimal
    ''' <summary>
    ''' Holds 1..7 once a radio button is checked; every array access uses this value minus 1, so it
    ''' must be in that range before the grid is shown or edited.
    ''' </summary>
    Dim _objTypeInModifica As Integer = 0
    Dim _objTypeInModificaDescrizione As String = ""

#End Region

#Region "Metodi e caricamenti"

    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            Dim myWidth As Integer = 874
            Dim myHeight As Integer = 550

            ' Centers the form in a 1024x768 frame: (1024 - 874) / 2 = 75 and (768 - 550) / 2 =
            ' 109.
            Dim myX As Integer = ((1024 - myWidth) / 2)
            Dim myY As Integer = ((768 - myHeight) / 2)

            With Me
                .Width = myWidth
                .Height = myHeight

                .Font = New Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(myX, myY)
                End If
                ' The offsets are cleared here, before the rescaler is built below, so a
                ' standalone form is scaled without MDI offsets.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            ' The MDI offsets are added to the title-height and border-width values handed to the
            ' rescaler, with 1024x768 as the reference size and 874x550 as the design size.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, myWidth, myHeight)

            CaricaImmagini()
            CaricaTesti()

            INIZIALIZZA()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(sender As Object, e As EventArgs) Handles _btnChiudi.Click
        Try
            ' PREZZI_SAVE_MATRIX catches its own errors, so a failed save shows a message and the
            ' form still closes.
            PREZZI_SAVE_MATRIX()

            Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result is turned into an exception only so that it is reported through the
            ' Catch below.
            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Discards any in-memory edits and rebuilds the grid and the array from the database. It is
    ''' called by the constructor and by _btnAnnulla_Click.
    ''' </summary>
    Private Sub INIZIALIZZA()
        Try
            ' Column 0 holds the season label for each row. The numbers in columns 1 to 5 are
            ' overwritten with formatted prices when VISUALIZZA_MATRICE_E_SELEZIONE runs.
            With _dgvPrezzi.Rows
                .Clear()
                .Add("BASSA STAGIONE", "1", "2", "3", "4", "5")
                .Add("MEDIO BASSA STAGIONE", "2", "4", "6", "8", "10")
                .Add("MEDIA STAGIONE", "3", "6", "9", "12", "15")
                .Add("MEDIO ALTA STAGIONE", "4", "8", "12", "16", "20")
                .Add("ALTA STAGIONE", "5", "10", "15", "20", "25")
            End With

            ' Colours the grid from green at column 1 row 0 to red at column 5 row 4. These are
            ' the cells _btnWizard_Click treats as the minimum and maximum price.
            With _dgvPrezzi
                .Item(1, 0).Style.BackColor = Color.Green
                .Item(1, 0).Style.ForeColor = Color.White

                .Item(2, 0).Style.BackColor = Color.LightGreen
                .Item(2, 0).Style.ForeColor = Color.Black

                .Item(1, 1).Style.BackColor = Color.LightGreen
                .Item(1, 1).Style.ForeColor = Color.Black

                .Item(1, 2).Style.BackColor = Color.FromArgb(255, 220, 255, 220)
                .Item(1, 2).Style.ForeColor = Color.Black

                .Item(2, 1).Style.BackColor = Color.FromArgb(255, 220, 255, 220)
                .Item(2, 1).Style.ForeColor = Color.Black

                .Item(3, 0).Style.BackColor = Color.FromArgb(255, 220, 255, 220)
                .Item(3, 0).Style.ForeColor = Color.Black

                .Item(3, 4).Style.BackColor = Color.FromArgb(255, 255, 230, 230)
                .Item(3, 4).Style.ForeColor = Color.Black

                .Item(4, 3).Style.BackColor = Color.FromArgb(255, 255, 230, 230)
                .Item(4, 3).Style.ForeColor = Color.Black

                .Item(5, 2).Style.BackColor = Color.FromArgb(255, 255, 230, 230)
                .Item(5, 2).Style.ForeColor = Color.Black

                .Item(5, 3).Style.BackColor = Color.Pink
                .Item(5, 3).Style.ForeColor = Color.Black

                .Item(4, 4).Style.BackColor = Color.Pink
                .Item(4, 4).Style.ForeColor = Color.Black

                .Item(5, 4).Style.BackColor = Color.Red
                .Item(5, 4).Style.ForeColor = Color.White
            End With

            ' Zeroing first means any type, sector or season with no stored row shows 0.00 and is
            ' saved as 0.
            For i = 0 To 6
                For k = 0 To 4
                    For j = 0 To 4
                        _MATRICE_Prezzi(i, k, j) = 0D
                    Next
                Next
            Next

            Dim dtPrezzi As System.Data.DataTable = Nothing
            dtPrezzi = PREZZI_GET_DT()

            ' PREZZI_GET_DT returns the table it created even when loading fails, so a failed read
            ' leaves the array all zeros.
            If Not IsNothing(dtPrezzi) Then
                Dim indiceTipoOggetto As Integer = 0
                For Each dr As DataRow In dtPrezzi.Rows
                    ' Reset for each row; an ID_OBJ_TYPE not listed below keeps index 0 and is
                    ' written into the first type's slice.
                    indiceTipoOggetto = 0

                    Select Case dr("ID_OBJ_TYPE")
                        Case 1
                            indiceTipoOggetto = 0
                        Case 2
                            indiceTipoOggetto = 1
                        Case 3
                            indiceTipoOggetto = 2
                        Case 4
                            indiceTipoOggetto = 3
                        Case -501
                            indiceTipoOggetto = 4
                        Case -502
                            indiceTipoOggetto = 5
                        Case -503
                            indiceTipoOggetto = 6
                    End Select

                    ' Example: IDSETTORE 1 with IDSTAGIONE -2 lands at sector 1, season 0 (low
                    ' season). A sector outside 0..4 or a season outside -2..2 throws, and the
                    ' Catch ends the load before the grid is refreshed.
                    _MATRICE_Prezzi(indiceTipoOggetto, dr("IDSETTORE"), dr("IDSTAGIONE") + 2) = dr("PREZZO")
                Next
            End If

            VISUALIZZA_MATRICE_E_SELEZIONE()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shows only the slice of the currently selected type, formatted with two decimals and a euro
    ''' sign.
    ''' </summary>
    Private Sub VISUALIZZA_MATRICE_E_SELEZIONE()
        Try

            With _dgvPrezzi
                For i = 0 To 4
                    For k = 0 To 4
                        ' Sector i goes to column 5 - i and season k goes to row k. For example,
                        ' sector 0 in high season is column 5, row 4.
                        .Item(5 - i, k).Value = Format(_MATRICE_Prezzi(_objTypeInModifica - 1, i, k), "0.00") & " €"
                    Next
                Next
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvPrezzi_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgvPrezzi.CellMouseDown
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvPrezzi_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles _dgvPrezzi.CellMouseEnter
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvPrezzi_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgvPrezzi.CellMouseUp
        Try
            ' Column 0 is the label and header cells have index -1, so only the 25 price cells
            ' open the keypad.
            Select Case e.ColumnIndex
                Case 1, 2, 3, 4, 5
                    Select Case e.RowIndex
                        Case 0, 1, 2, 3, 4
                            ' Inverse of the display mapping: a click in column 2 gives sector 3,
                            ' which is labelled "SETTORE 4".
                            Dim indiceSettore As Object = (5 - e.ColumnIndex)
                            Dim indiceStagione As Object = (e.RowIndex)

                            Dim valoreCorrente As Object = _MATRICE_Prezzi(_objTypeInModifica - 1, indiceSettore, indiceStagione)

                            Dim nomeStagione As String = ""

                            Select Case indiceStagione
                                Case 0
                                    nomeStagione = "BASSA STAGIONE"
                                Case 1
                                    nomeStagione = "MEDIO BASSA STAGIONE"
                                Case 2
                                    nomeStagione = "MEDIA STAGIONE"
                                Case 3
                                    nomeStagione = "MEDIO ALTA STAGIONE"
                                Case 4
                                    nomeStagione = "ALTA STAGIONE"
                            End Select

                            Dim nomeSettore As String = ""

                            Select Case indiceSettore
                                Case 0
                                    nomeSettore = "SETTORE 1"
                                Case 1
                                    nomeSettore = "SETTORE 2"
                                Case 2
                                    nomeSettore = "SETTORE 3"
                                Case 3
                                    nomeSettore = "SETTORE 4"
                                Case 4
                                    nomeSettore = "SETTORE 5"
                            End Select

                            Dim descrizione As String = "Prezzo " & _objTypeInModificaDescrizione & vbCrLf & nomeStagione & " / " & nomeSettore & ""

                            ' Both buffers are reset so that a value or cancel left by an earlier
                            ' dialog cannot leak into this edit.
                            _bufferTastierino = 0D
                            _bufferAnnulloTastierino = False

                            ' ShowDialog blocks until the keypad closes. Its valoreConfermato or
                            ' annullamento event fills the buffers while it is open.
                            _tastNum = New V006_CommonKeypad(ParentForm, descrizione, valoreCorrente, False, True, False, 2, True)
                            _tastNum.ShowDialog()
                            _tastNum = Nothing

                            ' A cancelled entry leaves the stored price unchanged.
                            If Not _bufferAnnulloTastierino Then
                                _MATRICE_Prezzi(_objTypeInModifica - 1, indiceSettore, indiceStagione) = _bufferTastierino
                            End If
                    End Select
            End Select

            ' Runs after any click, including clicks outside the price cells.
            VISUALIZZA_MATRICE_E_SELEZIONE()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvPrezzi_MouseLeave(sender As Object, e As EventArgs) Handles _dgvPrezzi.MouseLeave
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvPrezzi_SelectionChanged(sender As Object, e As EventArgs) Handles _dgvPrezzi.SelectionChanged
        Try
            ' Clearing every selection keeps a selection highlight from covering the per-cell
            ' colours set in INIZIALIZZA.
            _dgvPrezzi.ClearSelection()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all seven buttons. It fires for both the button being unchecked and the
    ''' one being checked, and each time it rebuilds every button's look from the current Checked
    ''' states.
    ''' </summary>
    Private Sub _rdbOggetto_CheckedChanged(sender As Object, e As EventArgs) Handles _rdbCabina.CheckedChanged, _rdbOmbrellone.CheckedChanged, _rdbParcheggio.CheckedChanged, _rdbPoltrona.CheckedChanged, _rdbSdraio.CheckedChanged, _rdbSedia.CheckedChanged, _rdbTenda.CheckedChanged
        Try
            ' Every button is first reset to the unselected look; only the checked one is then
            ' marked below.
            _rdbOmbrellone.Text = "" : _rdbOmbrellone.BackColor = Color.Silver
            _rdbTenda.Text = "" : _rdbTenda.BackColor = Color.Silver
            _rdbCabina.Text = "" : _rdbCabina.BackColor = Color.Silver
            _rdbParcheggio.Text = "" : _rdbParcheggio.BackColor = Color.Silver
            _rdbSdraio.Text = "" : _rdbSdraio.BackColor = Color.Silver
            _rdbSedia.Text = "" : _rdbSedia.BackColor = Color.Silver
            _rdbPoltrona.Text = "" : _rdbPoltrona.BackColor = Color.Silver

            If _rdbOmbrellone.Checked Then
                _rdbOmbrellone.Text = "●            ●" : _rdbOmbrellone.BackColor = Color.White
                _objTypeInModifica = 1
                _objTypeInModificaDescrizione = "OMBRELLONE"
                _lblTitolo.Text = "CONFIGURAZIONE PREZZI OMBRELLONE"
            ElseIf _rdbTenda.Checked Then
                _rdbTenda.Text = "●            ●" : _rdbTenda.BackColor = Color.White
                _objTypeInModifica = 2
                _objTypeInModificaDescrizione = "TENDA"
                _lblTitolo.Text = "CONFIGURAZIONE PREZZI TENDA"
            ElseIf _rdbCabina.Checked Then
                _rdbCabina.Text = "●            ●" : _rdbCabina.BackColor = Color.White
                _objTypeInModifica = 3
                _objTypeInModificaDescrizione = "CABINA"
                _lblTitolo.Text = "CONFIGURAZIONE PREZZI CABINA"
            ElseIf _rdbParcheggio.Checked Then
                _rdbParcheggio.Text = "●            ●" : _rdbParcheggio.BackColor = Color.White
                _objTypeInModifica = 4
                _objTypeInModificaDescrizione = "PARCHEGGIO"
                _lblTitolo.Text = "CONFIGURAZIONE PREZZI PARCHEGGIO"
            ElseIf _rdbSdraio.Checked Then
                _rdbSdraio.Text = "●            ●" : _rdbSdraio.BackColor = Color.White
                _objTypeInModifica = 5
                _objTypeInModificaDescrizione = "SDRAIO"
                _lblTitolo.Text = "CONFIGURAZIONE PREZZI SDRAIO"
            ElseIf _rdbSedia.Checked Then
                _rdbSedia.Text = "●            ●" : _rdbSedia.BackColor = Color.White
                _objTypeInModifica = 6
                _objTypeInModificaDescrizione = "SEDIA"
                _lblTitolo.Text = "CONFIGURAZIONE PREZZI SEDIA"
            ElseIf _rdbPoltrona.Checked Then
                _rdbPoltrona.Text = "●            ●" : _rdbPoltrona.BackColor = Color.White
                ' Value 7 maps to array index 6, which PREZZI_SAVE_MATRIX stores as type id -503.
                _objTypeInModifica = 7
                _objTypeInModificaDescrizione = "LETTINO"

                _lblTitolo.Text = "CONFIGURAZIONE PREZZI LETTINO"
            End If

            If Not IsNothing(_chiamante) Then
                VISUALIZZA_MATRICE_E_SELEZIONE()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the table from the stored procedure over connection string CNS(0). On any error it
    ''' returns whatever rows were read, possibly none, after reporting the exception.
    ''' </summary>
    Private Function PREZZI_GET_DT() As System.Data.DataTable
        Dim _rstDT As New Data.DataTable("PREZZI")
        Dim cn As New System.Data.SqlClient.SqlConnection
        Try
            With cn
                .ConnectionString = CNS(0)
                .Open()

                Dim procedura As String
                Dim parametri() As System.Data.SqlClient.SqlParameter = Nothing

                procedura = "Z1_SELRILIA_PREZZI_SELECT"
                FillDataTableBySPInTransazione(cn, Nothing, procedura, parametri, _rstDT)
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on success and failure alike, so the connection is released either way.
            KillConn(cn)
        End Try

        Return _rstDT
    End Function

    ''' <summary>
    ''' Flattens the array back into rows, reversing the mappings used in INIZIALIZZA. Index 0..3
    ''' becomes type id 1..4, index 4..6 becomes -501..-503, and season index j becomes j - 2.
    ''' </summary>
    Private Sub PREZZI_SAVE_MATRIX()
        Try

            ' The four columns are unnamed and are filled in the order type id, sector, season
            ' code, price.
            Dim rData As New DataTable()
            Dim numeroColonna As Integer = 1

            While numeroColonna <= 4
                rData.Columns.Add(New DataColumn())

                numeroColonna += 1
            End While

            If Not IsNothing(_MATRICE_Prezzi) Then
                For i = 0 To 6
                    For k = 0 To 4
                        For j = 0 To 4
                            Dim idTipoOggetto As Integer = 0

                            Select Case i
                                Case 0
                                    idTipoOggetto = 1
                                Case 1
                                    idTipoOggetto = 2
                                Case 2
                                    idTipoOggetto = 3
                                Case 3
                                    idTipoOggetto = 4
                                Case 4
                                    idTipoOggetto = -501
                                Case 5
                                    idTipoOggetto = -502
                                Case 6
                                    idTipoOggetto = -503
                            End Select

                            ' Example: i = 5, k = 3, j = 0 produces the row (-502, 3, -2, price).
                            rData.Rows.Add(idTipoOggetto, k, (j - 2), _MATRICE_Prezzi(i, k, j))
                        Next
                    Next
                Next
            End If

            Dim nomeTabella As String = "Z1_SELRILIA_PREZZI"
            Using DB As New SqlConnection(CNS(0))
                DB.Open()
                ' The table is emptied and rewritten whole: 7 x 5 x 5 = 175 rows on every save,
                ' zeros included, in one transaction, so a failed insert keeps the prices saved before.
                Using TRN As SqlTransaction = DB.BeginTransaction()
                    ExecCMD(DB, TRN, "TRUNCATE TABLE " & nomeTabella & ";", 0)
                    INSERT_BULK(DB, rData, 4, nomeTabella, TRN)
                    TRN.Commit()
                End Using
                DB.Close()
            End Using
        Catch ex As System.Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnAnnulla_Click(sender As Object, e As EventArgs) Handles _btnAnnulla.Click
        Try
            ' Reloading from the database throws away unsaved edits; nothing is written before the
            ' form closes.
            INIZIALIZZA()

            Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "TASTIERA NUMERICA A SCHERMO"

#Region "Variabili e gestione evento"

    ''' <summary>
    ''' WithEvents lets the three handlers below receive the keypad's events. The field is set to
    ''' Nothing after each dialog closes.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad

    'Variabili temporanee di ricezione dei valori in uscita dal form standard
    Dim _bufferTastierino As Decimal
    Dim _bufferAnnulloTastierino As Boolean

#End Region

    ''' <summary>
    ''' Only the value is kept; the percentage and single-item flags are ignored on this form.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the flag that makes every caller skip writing the buffered value.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    Private Sub _btnPrezzoUnico_Click(sender As Object, e As EventArgs) Handles _btnPrezzoUnico.Click
        Try
            Dim unicoPrezzo As Decimal = 0D

            ' The keypad opens with the price of the middle cell, sector 2 in mid season, as its
            ' starting value.
            unicoPrezzo = _MATRICE_Prezzi(_objTypeInModifica - 1, 2, 2)

            _bufferTastierino = 0D
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(ParentForm, "Inserire il prezzo " & _objTypeInModificaDescrizione & " UNICO", unicoPrezzo, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                unicoPrezzo = _bufferTastierino
            Else
                Exit Sub
            End If

            ' Overwrites all 25 cells of the selected type only; the other six types keep their
            ' prices.
            For i = 0 To 4
                For k = 0 To 4
                    _MATRICE_Prezzi(_objTypeInModifica - 1, i, k) = unicoPrezzo
                Next
            Next

            VISUALIZZA_MATRICE_E_SELEZIONE()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnWizard_Click(sender As Object, e As EventArgs) Handles _btnWizard.Click
        Try
            Dim minPrezzo As Decimal = 0D
            Dim maxPrezzo As Decimal = 0D

            ' The starting values come from the cheapest corner (sector 4, low season) and the
            ' dearest corner (sector 0, high season).
            minPrezzo = _MATRICE_Prezzi(_objTypeInModifica - 1, 4, 0)
            maxPrezzo = _MATRICE_Prezzi(_objTypeInModifica - 1, 0, 4)

            _bufferTastierino = 0D
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(ParentForm, "Inserire il prezzo " & _objTypeInModificaDescrizione & " MINIMO", minPrezzo, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                minPrezzo = _bufferTastierino
            Else
                Exit Sub
            End If

            ' Asks for the maximum again until it is not below the minimum. A cancel at either
            ' prompt leaves the array untouched. Equal values fill every cell with the minimum.
            Do
                _bufferTastierino = 0D
                _bufferAnnulloTastierino = False

                _tastNum = New V006_CommonKeypad(ParentForm, "Inserire il prezzo " & _objTypeInModificaDescrizione & " MASSIMO", maxPrezzo, False, True, False, 2, True)
                _tastNum.ShowDialog()
                _tastNum = Nothing

                If Not _bufferAnnulloTastierino Then
                    maxPrezzo = _bufferTastierino
                Else
                    Exit Sub
                End If

                If maxPrezzo < minPrezzo Then
                    Msg.Info("Il prezzo massimo non può essere inferiore al prezo minimo.", True, 0)
                End If
            Loop While maxPrezzo < minPrezzo

            For i = 0 To 4
                For k = 0 To 4
                    ' Each cell gets min plus (max - min) / 8 times (season + 4 - sector), rounded
                    ' to cents. Example: min 10 and max 18 give a step of 1, so sector 2 in mid
                    ' season gets 10 + 4 = 14. With min 10 and max 11, sector 4 at season 1 gives
                    ' 0.125, which rounds to 0.13, so the cell is 10.13.
                    _MATRICE_Prezzi(_objTypeInModifica - 1, i, k) = minPrezzo + Math.Round(((maxPrezzo - minPrezzo) / 8 * ((k) + (4 - i))), 2, MidpointRounding.AwayFromZero)
                Next
            Next

            VISUALIZZA_MATRICE_E_SELEZIONE()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
