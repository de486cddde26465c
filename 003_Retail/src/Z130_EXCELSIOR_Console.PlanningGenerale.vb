Partial Public Class Z130_EXCELSIOR_Console
    Inherits UserControl

#Region "    Planning"

    Private Structure bufferDatiObjMappa
        Dim _ID_OBJ As String
        Dim _ID_OBJ_TYPE As Short
        Dim _ID_OBJ_TEXTURE As Short
        Dim _Testo_1 As String
        Dim _Testo_2 As String
        Dim _Testo_3 As String
        Dim _Testo_4 As String
        Dim _Testo_5 As String
    End Structure

    Private Enum EXCELSIOR_ModalitaFunzionamento
        ModeNORMAL
        ModeIMPEGNI
        ModeEDITOR
    End Enum

    ' Tipo dell'oggetto in pianta (ID_OBJ_TYPE); bloccato e lo slot vuoto, visibile solo in editor
    Private Enum EXCELSIOR_OBJ_TYPE As Short
        bloccato = 0
        TypeCAMERA = 1
        TypeATTREZZATURA = 2
        TypeMEETING_ROOM = 3
        TypeCONFERENCE_ROOM = 4
        TypeOPERATORE = 5
    End Enum

    ' Classe di colore calcolata da DECODER_OBJ_STATE_TYPE_TO_TEXTURE (0 = libero)
    Private Enum EXCELSIOR_OBJ_STATE_TEXTURE As Short
        libero = 0
        prenotato = 1
        scaduto = 2
        utilizzato = 3
        indisponibile = 4
        NonDisponibile = 5
    End Enum

    ' Nuovo tipo di camera passato a Z5_EXCELSIOR_MAP_CHANGE_OBJECT dai pulsanti _btnStanzaTipo1-5
    ' (categorie di prezzo CA1-CA5); Camera_N (Nessuna) rende lo slot bloccato
    Private Enum eMAPPEid As Short
        Camera_N = EXCELSIOR_OBJ_TYPE.bloccato
        Camera_0 = 1
        Camera_1 = 2
        Camera_2 = 3
        Camera_3 = 4
        Camera_4 = 5
    End Enum

#End Region

#Region "       Planning Generale"

    ''' <summary>
    ''' Works only in normal mode. Acts as a toggle: showing the grid loads it, and hiding it resets
    ''' the month offset, so the next opening starts again from the month of _EXCELSIOR_DATA_DAL.
    ''' </summary>
    Private Sub _btn_ExcelsiorPlanningGeneral_Click(sender As Object, e As EventArgs) Handles _btn_ExcelsiorPlanningGeneral.Click
        Try

            If _EXCELSIOR_ModalitaFunzionamento <> EXCELSIOR_ModalitaFunzionamento.ModeNORMAL Then Exit Sub

            If Not _dgvPlanningGeneral.Visible Then
                _dgvPlanningGeneral.Visible = True

                'riapro la mappa con il primo giorno disponibile
                PLANNING_GENERAL_DB_LOAD(_EXCELSIOR_DATA_DAL, _EXCELSIOR_DATA_TODAY)

            Else
                _dgvPlanningGeneral.Visible = False

                ' Without this reset the grid would reopen on the last month viewed instead of the
                ' base month.
                _planningGeneralOffsetMese = 0
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' DAL is passed ByVal, so shifting it here never moves the stored base date, and each load
    ''' recomputes from base plus offset. Example: base 31 January with offset +1 gives 28 or 29
    ''' February, because AddMonths clamps the day.
    ''' </summary>
    Private Sub PLANNING_GENERAL_DB_LOAD(ByVal DAL As DateTime, ByVal TODAY As DateTime)
        Try

            'passo data dal al pagamento i cui status/allarmi voglio vedere
            DAL = DAL.AddMonths(_planningGeneralOffsetMese)

            'imposto il testo del primo header che indica il mese visualizzato
            _dgvPlanningGeneral.Columns(0).HeaderCell.Value = DAL.Year.ToString & " " & GetNomeMese(CByte(DAL.Month), 0).ToUpper

            Dim m_dt_PAG As DataTable = Nothing

            m_dt_PAG = PLANNING_GENERAL_GET_DT(DAL, TODAY)

            'completo il DGView aggiungendo le colonne dei pagamenti
            Dim xROW As DataRow

            ' Rows are cleared before the table is read, so when no table comes back the grid
            ' stays empty under the new month header.
            _dgvPlanningGeneral.Rows.Clear()

            If Not IsNothing(m_dt_PAG) Then
                For Each xROW In m_dt_PAG.Rows
                    ' Every row must carry G01 to G31, even in shorter months. The grid must have
                    ' 32 columns in this order: the text, then one column per day.
                    _dgvPlanningGeneral.Rows.Add(xROW("TESTO_1"), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G01")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G02")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G03")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G04")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G05")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G06")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G07")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G08")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G09")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G10")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G11")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G12")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G13")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G14")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G15")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G16")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G17")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G18")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G19")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G20")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G21")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G22")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G23")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G24")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G25")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G26")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G27")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G28")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G29")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G30")), DECODER_OBJ_STATE_TYPE_TO_IMAGE(xROW("G31")))
                Next
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _btnMeseMeno_Click(sender As Object, e As EventArgs) Handles _btnMeseMeno.Click
        Try

            'verifico che non sono arrivato al limite indietro
            'e modifico l'offset
            If _dgvPlanningGeneral.Visible And _planningGeneralOffsetMese > -60 Then

                _planningGeneralOffsetMese -= 1

                'riapro la mappa con il primo giorno disponibile
                PLANNING_GENERAL_DB_LOAD(_EXCELSIOR_DATA_DAL, _EXCELSIOR_DATA_TODAY)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _btnMesePiu_Click(sender As Object, e As EventArgs) Handles _btnMesePiu.Click
        Try

            'verifico che non sono arrivato al limite avanti
            'e modifico l'offset
            If _dgvPlanningGeneral.Visible And _planningGeneralOffsetMese < 60 Then

                _planningGeneralOffsetMese += 1

                'riapro la mappa con il primo giorno disponibile
                PLANNING_GENERAL_DB_LOAD(_EXCELSIOR_DATA_DAL, _EXCELSIOR_DATA_TODAY)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


End Class
