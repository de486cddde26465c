' Shows the selected date range as labels and lets the user jump straight to today. The start and
' end properties store the range, and each setter redraws the labels through
' AggiornaVisualizzazioneDateGiorni. The end date is exclusive, so the end label shows the day
' before it. A one-day range blanks the end label, and a range of exactly today inverts the
' colours of the today label. HIDE_HAND and REMOTE_MAPPA_DB_LOAD reload the current map from the
' database, but only once _EGEInitialize is set.
Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

#Region "IMPEGNO: Data Range Visualization Management"

    Public Property SELRILIA_DATA_DAL(Optional ByVal nonAggiornareImpegni As Boolean = False) As Date
        Get
            Return _SELRILIA_DATA_DAL
        End Get
        Set(ByVal value As Date)
            _SELRILIA_DATA_DAL = value
            AggiornaVisualizzazioneDateGiorni()
        End Set
    End Property
    Public Property SELRILIA_DATA_AL(Optional ByVal nonAggiornareImpegni As Boolean = False) As Date
        Get
            Return _SELRILIA_DATA_AL
        End Get
        Set(ByVal value As Date)
            _SELRILIA_DATA_AL = value
            AggiornaVisualizzazioneDateGiorni()
        End Set
    End Property

    ''' <summary>
    ''' Day count and labels come from the stored fields; the Select Case matches only when the
    ''' stored date is exactly midnight. Example: start on the 10th at 00:00 and end on the 13th
    ''' gives "3 Giorni" and an end label for the 12th.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneDateGiorni()
        Dim DataIERI As Date
        Dim DataDOMANI As Date
        Dim DataOGGI As Date

        Try
            DataOGGI = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            DataIERI = DataOGGI.AddDays(-1)
            DataDOMANI = DataOGGI.AddDays(1)

            Dim DIFFERENZA = DateDiff(DateInterval.Day, SELRILIA_DATA_DAL, SELRILIA_DATA_AL)

            _lbl_SELRILIA_GIORNI_I.Text = (DIFFERENZA & IIf(DIFFERENZA = 1, " Giorno", " Giorni"))

            Select Case _SELRILIA_DATA_DAL
                Case DataIERI
                    _lbl_SELRILIA_DAL.Text = "IERI " & F_Data.GetDataStandard(_SELRILIA_DATA_DAL, 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_DAL.DayOfWeek), 1, 3)
                Case DataOGGI
                    _lbl_SELRILIA_DAL.Text = "OGGI " & F_Data.GetDataStandard(_SELRILIA_DATA_DAL, 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_DAL.DayOfWeek), 1, 3)
                Case DataDOMANI
                    _lbl_SELRILIA_DAL.Text = "DOM. " & F_Data.GetDataStandard(_SELRILIA_DATA_DAL, 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_DAL.DayOfWeek), 1, 3)
                Case Else
                    _lbl_SELRILIA_DAL.Text = "DAL " & F_Data.GetDataStandard(_SELRILIA_DATA_DAL, 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_DAL.DayOfWeek), 1, 3)
            End Select

            ' The end is exclusive, so one day is taken off before comparing and displaying. An
            ' end of tomorrow at 00:00 therefore reads as "OGGI".
            Select Case _SELRILIA_DATA_AL.AddDays(-1)
                Case DataIERI
                    _lbl_SELRILIA_AL.Text = "IERI " & F_Data.GetDataStandard(_SELRILIA_DATA_AL.AddDays(-1), 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_AL.AddDays(-1).DayOfWeek), 1, 3)
                Case DataOGGI
                    _lbl_SELRILIA_AL.Text = "OGGI " & F_Data.GetDataStandard(_SELRILIA_DATA_AL.AddDays(-1), 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_AL.AddDays(-1).DayOfWeek), 1, 3)
                Case DataDOMANI
                    _lbl_SELRILIA_AL.Text = "DOM. " & F_Data.GetDataStandard(_SELRILIA_DATA_AL.AddDays(-1), 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_AL.AddDays(-1).DayOfWeek), 1, 3)
                Case Else
                    _lbl_SELRILIA_AL.Text = "AL " & F_Data.GetDataStandard(_SELRILIA_DATA_AL.AddDays(-1), 1) & " " & Mid(F_Data.GetNomeGiorno(_SELRILIA_DATA_AL.AddDays(-1).DayOfWeek), 1, 3)
            End Select
            ' For a single day, the start label alone describes the range. Only the generic "DAL"
            ' prefix becomes "IL"; "IERI", "OGGI" and "DOM." are kept.
            If DateDiff(DateInterval.Day, SELRILIA_DATA_DAL, SELRILIA_DATA_AL) = 1 Then
                _lbl_SELRILIA_AL.Text = ""
                If Mid(_lbl_SELRILIA_DAL.Text, 1, 3) = "DAL" Then
                    _lbl_SELRILIA_DAL.Text = _lbl_SELRILIA_DAL.Text.Replace("DAL", "IL")
                End If
            End If
            'chiaro se Durata = 1
            If (_SELRILIA_DATA_DAL = DataOGGI AndAlso DIFFERENZA = 1) Then
                _lblOGGI.ForeColor = Color.Blue
                _lblOGGI.BackColor = Color.White
            Else
                _lblOGGI.ForeColor = Color.White
                _lblOGGI.BackColor = Color.Blue
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _lblOGGI_Click(sender As System.Object, e As System.EventArgs) Handles _lblOGGI.Click
        Try
            ' The mode is switched first, and then the range is set to today up to tomorrow at
            ' 00:00. Each assignment triggers a redraw, so the labels are only consistent after
            ' the second one.
            SELRILIA_ModalitySelector(_btn_SELRILIA_Impegni, Nothing)
            SELRILIA_DATA_DAL = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            SELRILIA_DATA_AL = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0).AddDays(1)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region " CABINE "


#Region " IMPEGNI "

    Public Property HIDE_HAND() As Boolean
        Get
            Return _HIDE_HAND
        End Get
        Set(ByVal value As Boolean)
            ' Existing map objects are cleared before reloading, so objects are rebuilt under the
            ' new setting and not stacked. Before _EGEInitialize is set, only the flag is stored.
            _HIDE_HAND = value
            If _EGEInitialize Then
                Me.IMPEGNO_MAPPA_ResetOggettiMappa()
                Me.MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Reloads the map currently selected in _SELRILIA_ACTUAL_MAP without clearing its objects
    ''' first. Errors are reported through Msg.Err and not passed on to the caller.
    ''' </summary>
    Public Sub REMOTE_MAPPA_DB_LOAD()
        Try
            If _EGEInitialize Then
                MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#End Region

End Class
