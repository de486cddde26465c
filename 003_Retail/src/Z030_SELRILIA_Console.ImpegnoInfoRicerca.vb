' Builds and edits the impegno held by this console: the impegno record in _ImpegniQueen and its
' object rows in _ImpegniOggettiQueen. A search dialog, _frmRicerca, is opened in mode 5000, 5010
' or 5020, and _ricercaMODE is stored first because the confirmation handler reads it to decide
' what the chosen row means. Picking a package resets the object rows, sets the end date, claims
' matching sprites and adds GAM rows. Clearing a convention or package, or closing the dialog,
' updates the same shared fields. Every handler ends by calling SELRILIA_IMPEGNI_AGGIORNA_DATI and
' reports any exception through Msg.Err.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Returns a multi-line text for the impegno with ID IDImp: its DENOMINAZIONE, its period, one
    ''' line for each object group, and a last line of GAM quantities. It reads its own copies of
    ''' the impegno and its object rows, so it never touches _ImpegniQueen or _ImpegniOggettiQueen.
    ''' </summary>
    Private Function IMPEGNO_GetInfoByID(ByVal IDImp As String) As String

        ' If an exception is raised, the handler reports it and the caller still gets whatever
        ' text had been built up to that point.
        Dim ris As String = ""

        Try

            ' A blank or all-space ID returns the empty string without reading any table.
            If IDImp.Trim = "" Then Return ris

            Dim objImpQ As Queen = Nothing
            objImpQ = New Queen(_ImpegniTableName, IDImp)

            'Impegni Oggetti
            Dim impOggQ() As Queen = Nothing
            ' Loads the object rows whose IDIMPEGNO is this impegno's ID into impOggQ, which stays
            ' Nothing when the call gives no array.
            Queen.FormatMatrixBridge2("IDIMPEGNO", objImpQ.ID, _ImpegniOggettiTableName, "", impOggQ)

            Dim numero_ombrelloni As Integer = 0
            Dim array_ombrelloni As String = ""
            Dim numero_tende As Integer = 0
            Dim array_tende As String = ""
            Dim numero_cabine As Integer = 0
            Dim array_cabine As String = ""
            Dim numero_parcheggi As Integer = 0
            Dim array_parcheggi As String = ""
            Dim numero_sdraio As Integer = 0
            Dim numero_sedie As Integer = 0
            Dim numero_lettini As Integer = 0

            With objImpQ

                ' The bang syntax reads fields of objImpQ by name inside the With block.
                ris = !DENOMINAZIONE

                ' AL is treated as exclusive. With DAL on the 10th and AL on the 11th, the text
                ' reads "PER IL" and the 10th. With AL on the 15th, it reads DAL the 10th AL the
                ' 14th.
                If !DAL = !AL.AddDays(-1) Then

                    ris &= " PER IL " & F_Data.GetDataStandard(!DAL, 1) & Chr(13) & Chr(10)

                Else

                    ris &= " DAL " & F_Data.GetDataStandard(!DAL, 1) & " AL " & F_Data.GetDataStandard(!AL.AddDays(-1), 1) & Chr(13) & Chr(10)

                End If

                ' Only rows not logically deleted count, so rows marked by
                ' IMPEGNO_MAPPA_ResetOggettiMappa drop out of the summary.
                If Not IsNothing(impOggQ) Then

                    For ii As Integer = 0 To UBound(impOggQ)

                        If impOggQ(ii).LOGICALDELETED = False Then

                            ' ID_OBJ is split into a three-character prefix and the rest. For
                            ' example, "OMB12" gives id1 "OMB" and id2 "12".
                            Dim IdElemBox As String = impOggQ(ii)("ID_OBJ")
                            Dim id1 As String = Mid(IdElemBox, 1, 3)
                            Dim id2 As String = Mid(IdElemBox, 4)

                            ' The four grouped types join their suffixes with "-" and put no dash
                            ' before the first one, so "OMB12" then "OMB15" give "12-15" with a
                            ' count of 2. Any other prefix is ignored.
                            Select Case id1
                                Case "OMB"
                                    If numero_ombrelloni = 0 Then
                                        array_ombrelloni &= id2
                                    Else
                                        array_ombrelloni &= "-" & id2
                                    End If
                                    numero_ombrelloni += 1
                                Case "TEN"
                                    If numero_tende = 0 Then
                                        array_tende &= id2
                                    Else
                                        array_tende &= "-" & id2
                                    End If
                                    numero_tende += 1
                                Case "CAB"
                                    If numero_cabine = 0 Then
                                        array_cabine &= id2
                                    Else
                                        array_cabine &= "-" & id2
                                    End If
                                    numero_cabine += 1
                                Case "PAR"
                                    If numero_parcheggi = 0 Then
                                        array_parcheggi &= id2
                                    Else
                                        array_parcheggi &= "-" & id2
                                    End If
                                    numero_parcheggi += 1
                                ' GAM rows are written as "GAM1", "GAM2" and "GAM3" by
                                ' IMPEGNO_MAPPA_AggiuntaOggettiGamma. Here the suffix chooses the
                                ' counter, and QUANTITA is assigned rather than added, so a later
                                ' live row with the same suffix replaces an earlier one.
                                Case "GAM"
                                    Select Case id2
                                        Case "1"
                                            numero_sdraio = impOggQ(ii)("QUANTITA")
                                        Case "2"
                                            numero_sedie = impOggQ(ii)("QUANTITA")
                                        Case "3"
                                            numero_lettini = impOggQ(ii)("QUANTITA")
                                    End Select
                            End Select

                        End If

                    Next

                End If

                ' Each group prints only when its count is at least 1. A count of 1 takes the
                ' singular label, and a larger count takes the plural.
                Select Case numero_ombrelloni
                    Case 1
                        ris &= "Ombrellone " & array_ombrelloni & Chr(13) & Chr(10)
                    Case Is > 1
                        ris &= "Ombrelloni " & array_ombrelloni & Chr(13) & Chr(10)
                End Select

                Select Case numero_tende
                    Case 1
                        ris &= "Tenda " & array_tende & Chr(13) & Chr(10)
                    Case Is > 1
                        ris &= "Tende " & array_tende & Chr(13) & Chr(10)
                End Select

                Select Case numero_cabine
                    Case 1
                        ris &= "Cabina " & array_cabine & Chr(13) & Chr(10)
                    Case Is > 1
                        ris &= "Cabine " & array_cabine & Chr(13) & Chr(10)
                End Select

                Select Case numero_parcheggi
                    Case 1
                        ris &= "Parcheggio " & array_parcheggi & Chr(13) & Chr(10)
                    Case Is > 1
                        ris &= "Parcheggi " & array_parcheggi & Chr(13) & Chr(10)
                End Select

                ' The GAM quantities are added to one trailing line with spaces between them and
                ' no line break, and a quantity of 0 adds nothing.
                Select Case numero_sdraio
                    Case 1
                        ris &= "1 Sdraio "
                    Case Is > 1
                        ris &= numero_sdraio & " Sdraio "
                End Select

                Select Case numero_sedie
                    Case 1
                        ris &= "1 Sedia "
                    Case Is > 1
                        ris &= numero_sedie & " Sedie "
                End Select

                Select Case numero_lettini
                    Case 1
                        ris &= "1 Lettino "
                    Case Is > 1
                        ris &= numero_lettini & " Lettini "
                End Select

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

        Return ris
    End Function

    ''' <summary>
    ''' Marks every live row in _ImpegniOggettiQueen as logically deleted. The rows stay in the
    ''' array, so later scans must keep skipping LOGICALDELETED rows.
    ''' </summary>
    Private Sub IMPEGNO_MAPPA_ResetOggettiMappa()
        Try

            If Not IsNothing(_ImpegniOggettiQueen) Then

                For ii As Integer = 0 To UBound(_ImpegniOggettiQueen)
                    If _ImpegniOggettiQueen(ii).LOGICALDELETED = False Then
                        _ImpegniOggettiQueen(ii).LOGICALDELETED = True
                    End If
                Next

            End If

            ' This runs even when _ImpegniOggettiQueen is Nothing.
            _PE.DESELEZIONA_SPRITES()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Adds numeroOggetti of the GAM item idOggettoGamma to the loaded impegno. It does nothing if
    ''' no impegno is loaded in _ImpegniQueen.
    ''' </summary>
    Private Sub IMPEGNO_MAPPA_AggiuntaOggettiGamma(ByVal idOggettoGamma As String, ByVal numeroOggetti As Integer)
        Try

            If Not IsNothing(_ImpegniQueen) Then

                ' Deleted rows are skipped, so after a reset a fresh row is created instead of the
                ' old quantity being reused.
                Dim oggettoEsiste As Boolean = False
                If Not IsNothing(_ImpegniOggettiQueen) Then

                    For ii As Integer = 0 To UBound(_ImpegniOggettiQueen)
                        If _ImpegniOggettiQueen(ii).LOGICALDELETED = False Then
                            If _ImpegniOggettiQueen(ii)("ID_OBJ") = idOggettoGamma Then
                                oggettoEsiste = True
                            End If
                        End If
                    Next

                End If

                If oggettoEsiste = False Then

                    ' The new element is taken to be the last one in the array, and its IDIMPEGNO,
                    ' ID_OBJ and QUANTITA are filled in there. A quantity of 0 still creates the
                    ' row.
                    Call Queen.AddNewMatrixElement(_ImpegniOggettiQueen, _ImpegniOggettiTableName)

                    With _ImpegniOggettiQueen(UBound(_ImpegniOggettiQueen))
                        !IDIMPEGNO = _ImpegniQueen.ID
                        !ID_OBJ = idOggettoGamma
                        !QUANTITA = numeroOggetti
                    End With

                Else

                    ' Existing live rows get the quantity added. For example, GAM1 at 2 plus 3
                    ' gives 5, and every live row with the same ID_OBJ is increased.
                    If Not IsNothing(_ImpegniOggettiQueen) Then

                        For ii As Integer = 0 To UBound(_ImpegniOggettiQueen)
                            If _ImpegniOggettiQueen(ii).LOGICALDELETED = False Then
                                If _ImpegniOggettiQueen(ii)("ID_OBJ") = idOggettoGamma Then
                                    _ImpegniOggettiQueen(ii)("QUANTITA") += numeroOggetti
                                End If
                            End If
                        Next

                    End If

                End If

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' Disposing the dialog and setting _frmRicerca to Nothing lets the Convenzione and Pacchetto
    ''' buttons open a new search, because they test IsNothing(_frmRicerca).
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed

        Try
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Handles the row confirmed in the search dialog, and reads it according to the _ricercaMODE
    ''' that was set when the dialog was opened. Any other mode value is ignored.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato

        Try

            Select Case _ricercaMODE

                Case 5000 'Selezione di un impegno già inserito a sistema

                    _ImpegniQueen = Nothing
                    ' A DBNull ID becomes "". The dates are copied to the console only when the
                    ' loaded record has a non-empty ID.
                    _ImpegniQueen = New Queen(_ImpegniTableName, IIf(IsDBNull(valore("ID")), "", valore("ID")))
                    If _ImpegniQueen.ID <> "" Then
                        SELRILIA_DATA_DAL(True) = _ImpegniQueen("DAL")
                        SELRILIA_DATA_AL(True) = _ImpegniQueen("AL")
                    End If

                    'Impegni Oggetti
                    _ImpegniOggettiQueen = Nothing
                    ' The object rows are cleared and then reloaded for the new impegno, so rows
                    ' belonging to the previous impegno are not carried over.
                    Queen.FormatMatrixBridge2("IDIMPEGNO", _ImpegniQueen.ID, _ImpegniOggettiTableName, "", _ImpegniOggettiQueen)

                    Call SELRILIA_IMPEGNI_AGGIORNA_DATI()
                    Call _btn_SELRILIA_InsAgg.Focus()

                Case 5010 'Selezione della convenzione

                    ' A convention is stored only if an impegno is loaded. Otherwise the choice is
                    ' dropped.
                    If Not IsNothing(_ImpegniQueen) Then

                        _ImpegniQueen("IDCONVENZIONE") = IIf(IsDBNull(valore("ID")), "", valore("ID"))

                        Call SELRILIA_IMPEGNI_AGGIORNA_DATI()
                        Call _btn_SELRILIA_InsAgg.Focus()

                    End If

                Case 5020

                    If Not IsNothing(_ImpegniQueen) Then

                        If Not IsDBNull(valore("ID")) Then

                            ' Earlier object rows, including GAM rows and rows from an earlier
                            ' package, are marked deleted before the new package is applied.
                            Call IMPEGNO_MAPPA_ResetOggettiMappa()

                            ' The end date is counted from SELRILIA_DATA_DAL(False). GSM 0 adds VALORE days, 1
                            ' adds VALORE weeks (VALORE 2 gives 14 days), and 2 adds VALORE
                            ' months. Any other GSM leaves the end date as it was.
                            Select Case valore("GSM")
                                Case 0
                                    SELRILIA_DATA_AL(False) = SELRILIA_DATA_DAL(False).AddDays(CInt(valore("VALORE")))
                                Case 1
                                    SELRILIA_DATA_AL(False) = SELRILIA_DATA_DAL(False).AddDays(CInt(valore("VALORE")) * 7)
                                Case 2
                                    SELRILIA_DATA_AL(False) = SELRILIA_DATA_DAL(False).AddMonths(CInt(valore("VALORE")))
                            End Select

                            _ImpegniQueen("IDPACCHETTO") = IIf(IsDBNull(valore("ID")), "", valore("ID"))


                            ' These values are the number of items of each type that the package
                            ' asks for. The _OKAY counters record how many matching sprites have
                            ' been found.
                            Dim pack_n_omb As Integer = CInt(valore("N_OMB"))
                            Dim pack_n_omb_OKAY As Integer = 0
                            Dim pack_n_ten As Integer = CInt(valore("N_TEN"))
                            Dim pack_n_ten_OKAY As Integer = 0
                            Dim pack_n_cab As Integer = CInt(valore("N_CAB"))
                            Dim pack_n_cab_OKAY As Integer = 0
                            Dim pack_n_par As Integer = CInt(valore("N_PAR"))
                            Dim pack_n_par_OKAY As Integer = 0

                            Dim array_ON_LINE_PACK As String = ""

                            Dim pack_n_gam1 As Integer = CInt(valore("N_GAM1"))
                            Dim pack_n_gam2 As Integer = CInt(valore("N_GAM2"))
                            Dim pack_n_gam3 As Integer = CInt(valore("N_GAM3"))


                            ' The sprites are scanned in array order. A sprite is claimed only
                            ' when its _ID_OBJ_TYPE (1 to 4) has quota left and its
                            ' _ID_OBJ_TEXTURE equals the value for that type (30, 40, 60 or 70).
                            ' Each claimed ID is followed by "-".
                            If Not IsNothing(_PE._MIEISPRITES) Then

                                For ii As Integer = 0 To UBound(_PE._MIEISPRITES)

                                    If Not IsNothing(_PE._MIEISPRITES(ii)) Then


                                        With _PE._MIEISPRITES(ii)

                                            Select Case ._ID_OBJ_TYPE

                                                Case 1

                                                    If pack_n_omb_OKAY < pack_n_omb Then
                                                        If ._ID_OBJ_TEXTURE = 30 Then
                                                            array_ON_LINE_PACK &= ._ID_OBJ & "-"
                                                            pack_n_omb_OKAY += 1
                                                        End If
                                                    End If

                                                Case 2

                                                    If pack_n_ten_OKAY < pack_n_ten Then
                                                        If ._ID_OBJ_TEXTURE = 40 Then
                                                            array_ON_LINE_PACK &= ._ID_OBJ & "-"
                                                            pack_n_ten_OKAY += 1
                                                        End If
                                                    End If

                                                Case 3

                                                    If pack_n_cab_OKAY < pack_n_cab Then
                                                        If ._ID_OBJ_TEXTURE = 60 Then
                                                            array_ON_LINE_PACK &= ._ID_OBJ & "-"
                                                            pack_n_cab_OKAY += 1
                                                        End If
                                                    End If

                                                Case 4

                                                    If pack_n_par_OKAY < pack_n_par Then
                                                        If ._ID_OBJ_TEXTURE = 70 Then
                                                            array_ON_LINE_PACK &= ._ID_OBJ & "-"
                                                            pack_n_par_OKAY += 1
                                                        End If
                                                    End If

                                            End Select

                                            ' The scan stops as soon as every quota is met. For
                                            ' example, N_OMB 2 and N_TEN 1 stop the scan after the
                                            ' first two type-1 sprites with texture 30 and the
                                            ' first type-2 sprite with texture 40.
                                            If pack_n_omb_OKAY + pack_n_ten_OKAY + pack_n_cab_OKAY + pack_n_par_OKAY = pack_n_omb + pack_n_ten + pack_n_cab + pack_n_par Then Exit For

                                        End With

                                    End If

                                Next

                            End If

                            ' When fewer sprites were found than asked for, the user is told the
                            ' shortfall for each type. A type with no shortfall still adds an
                            ' empty line, and the package is applied anyway with the sprites that
                            ' were found.
                            If pack_n_omb_OKAY + pack_n_ten_OKAY + pack_n_cab_OKAY + pack_n_par_OKAY < pack_n_omb + pack_n_ten + pack_n_cab + pack_n_par Then

                                Dim mess_container As String = ""
                                mess_container = "I seguenti elementi del pacchetto non sono disponibili nel periodo selezionato:" & Chr(13) & Chr(10) _
                                    & IIf(pack_n_omb_OKAY < pack_n_omb, (pack_n_omb - pack_n_omb_OKAY) & " Ombrelloni", "") & Chr(13) & Chr(10) _
                                    & IIf(pack_n_ten_OKAY < pack_n_ten, (pack_n_ten - pack_n_ten_OKAY) & " Tende", "") & Chr(13) & Chr(10) _
                                    & IIf(pack_n_cab_OKAY < pack_n_cab, (pack_n_cab - pack_n_cab_OKAY) & " Cabine", "") & Chr(13) & Chr(10) _
                                    & IIf(pack_n_par_OKAY < pack_n_par, (pack_n_par - pack_n_par_OKAY) & " Parcheggi", "") & Chr(13) & Chr(10)

                                Call Msg.Info(mess_container)

                            End If

                            ' The GAM quantities come from N_GAM1 to N_GAM3 and are added even
                            ' when some sprites were missing.
                            Call IMPEGNO_MAPPA_AggiuntaOggettiGamma("GAM1", pack_n_gam1)
                            Call IMPEGNO_MAPPA_AggiuntaOggettiGamma("GAM2", pack_n_gam2)
                            Call IMPEGNO_MAPPA_AggiuntaOggettiGamma("GAM3", pack_n_gam3)

                            If Not IsNothing(_ImpegniQueen) Then

                                ' Because each ID ends with "-", splitting gives one empty last
                                ' element, and the loop stops before it. "A-B-" gives A and B. An
                                ' empty string gives a single element, so the loop does not run.
                                Dim idOggetti() As String = array_ON_LINE_PACK.Split("-")
                                For i As Integer = 0 To UBound(idOggetti) - 1

                                    Dim id_obj As String = idOggetti(i)

                                    Call Queen.AddNewMatrixElement(_ImpegniOggettiQueen, _ImpegniOggettiTableName)

                                    ' TOTALE is computed from the row's own ID_OBJ, DAL and AL, so
                                    ' it must stay after those fields are assigned. Each claimed
                                    ' sprite becomes a row with QUANTITA 1 and with the STATO of
                                    ' the impegno.
                                    With _ImpegniOggettiQueen(UBound(_ImpegniOggettiQueen))
                                        !IDIMPEGNO = _ImpegniQueen.ID
                                        !ID_OBJ = id_obj
                                        !QUANTITA = 1
                                        !DAL = _ImpegniQueen("DAL")
                                        !AL = _ImpegniQueen("AL")
                                        !STATO = _ImpegniQueen("STATO")
                                        !TOTALE = MAPPA_GET_PRICE_OBJ(_SELRILIA_ACTUAL_MAP, !ID_OBJ, !DAL, !AL)
                                        !ALIVA = 0
                                    End With

                                Next

                            End If

                            Call SELRILIA_IMPEGNI_AGGIORNA_DATI()
                            Call _btn_SELRILIA_InsAgg.Focus()

                        End If

                    End If

            End Select

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Nothing happens while HIDE_HAND is set. If an impegno ID is already selected in
    ''' _SELRILIA_ImpegnoSelezionatoHome, it is loaded straight away in the same way as mode 5000.
    ''' </summary>
    Private Sub _btn_SELRILIA_Ricerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn_SELRILIA_Ricerca.Click

        Try

            If Me.HIDE_HAND Then Exit Sub

            If _SELRILIA_ImpegnoSelezionatoHome.Trim <> "" Then

                _ImpegniQueen = Nothing
                _ImpegniQueen = New Queen(_ImpegniTableName, _SELRILIA_ImpegnoSelezionatoHome)
                If _ImpegniQueen.ID <> "" Then
                    SELRILIA_DATA_DAL(True) = _ImpegniQueen("DAL")
                    SELRILIA_DATA_AL(True) = _ImpegniQueen("AL")
                End If

                'Impegni Oggetti
                _ImpegniOggettiQueen = Nothing
                Queen.FormatMatrixBridge2("IDIMPEGNO", _ImpegniQueen.ID, _ImpegniOggettiTableName, "", _ImpegniOggettiQueen)

                Call SELRILIA_IMPEGNI_AGGIORNA_DATI()
                Call _btn_SELRILIA_InsAgg.Focus()

            Else

                ' The mode is set before the dialog opens, because valoreConfermato reads it. Any
                ' exception from ShowDialog is caught by the inner Try and not reported.
                _ricercaMODE = 5000

                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 5000, 1, Nothing, Nothing, False, False)
                Try
                    _frmRicerca.ShowDialog(Me)
                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#Region "Convenzioni"

    ''' <summary>
    ''' Works as a toggle. A convention that is already set is cleared. Otherwise a 5010 search
    ''' opens, or an open search form is closed, and FormClosed then disposes it.
    ''' </summary>
    Private Sub _btn_SELRILIA_Convenzione_I_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn_SELRILIA_Convenzione.Click
        Try

            If _ImpegniQueen("IDCONVENZIONE") <> "" Then

                _ImpegniQueen("IDCONVENZIONE") = ""

                Call SELRILIA_IMPEGNI_AGGIORNA_DATI()
                Call _btn_SELRILIA_InsAgg.Focus()

            Else

                If IsNothing(_frmRicerca) Then

                    _ricercaMODE = 5010

                    _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 5010, 1, Nothing, Nothing, False, False)
                    _frmRicerca.ShowDialog(Me)

                Else

                    _frmRicerca.Close()

                End If

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Pacchetti"

    ''' <summary>
    ''' Works like the Convenzione toggle. Clearing the package also marks all current object rows
    ''' deleted, including sprite and GAM rows added by the package, before IDPACCHETTO is emptied.
    ''' </summary>
    Private Sub _btn_SELRILIA_Pacchetto_I_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn_SELRILIA_Pacchetto.Click
        Try

            If _ImpegniQueen("IDPACCHETTO") <> "" Then

                Call IMPEGNO_MAPPA_ResetOggettiMappa()

                _ImpegniQueen("IDPACCHETTO") = ""

                Call SELRILIA_IMPEGNI_AGGIORNA_DATI()
                Call _btn_SELRILIA_InsAgg.Focus()

            Else

                If IsNothing(_frmRicerca) Then

                    _ricercaMODE = 5020

                    ' Choosing a row in this dialog leads to the 5020 branch of
                    ' _frmRicerca_valoreConfermato.
                    _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 5020, 1, Nothing, Nothing, False, False)
                    _frmRicerca.ShowDialog(Me)

                Else

                    _frmRicerca.Close()

                End If

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

End Class
