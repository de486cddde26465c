' Touch map control that, on load, loads images, skins the touch control, shows today's date,
' loads the default group's buttons and starts a timer. The timer lights a LED when the booking
' start (_prenotazioniDAL) equals the current day-change boundary, the last time the clock passed
' _VG_RISTO_OraNuovoGiorno.
Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    Public Property DATA_ATTUALE() As DateTime
        Get
            DATA_ATTUALE = _dataAttuale
        End Get
        Set(ByVal value As DateTime)
            _dataAttuale = value
            ' The label shows weekday name, day number, month name and year, each separated by a
            ' space. Only the setter refreshes the label, so assigning _dataAttuale directly
            ' leaves it stale.
            _lblData.Text = GetNomeGiorno(value.DayOfWeek()) + " " + value.Day.ToString() + " " + GetNomeMese(value.Month()) + " " + value.Year.ToString()
        End Set
    End Property

    'timer mostra led se è previsto qualcosa oggi
    Private Sub _timerOGGI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerOGGI.Tick
        Try
            Dim prossimoCambio As DateTime

            ' Hours before _VG_RISTO_OraNuovoGiorno still count as the previous business day. With
            ' the hour at 5, a tick at 02:00 on the 11th gives a boundary of 05:00 on the 10th,
            ' and one at 09:00 gives 05:00 on the 11th.
            If Now.Hour >= _VG_RISTO_OraNuovoGiorno Then
                'qua siamo quindi ancora oggi, quindi usiamo il prossimo pre - alba
                prossimoCambio = New DateTime(Now.Year, Now.Month, Now.Day, _VG_RISTO_OraNuovoGiorno, 0, 0)
                ' The comparison is exact, so the LED lights only if _prenotazioniDAL has zero
                ' minutes and seconds at the boundary hour.
                If prossimoCambio = _prenotazioniDAL Then
                    _lblLED_OGGI.Visible = True
                Else
                    _lblLED_OGGI.Visible = False
                End If
            Else
                'qua siamo ancora nella sera precedente, quindi operiamo sulla data precedente e aggiungiamo orario
                Dim dataPrec As DateTime = DateAdd(DateInterval.Day, -1D, Now)

                prossimoCambio = New DateTime(dataPrec.Year, dataPrec.Month, dataPrec.Day, _VG_RISTO_OraNuovoGiorno, 0, 0)
                If prossimoCambio = _prenotazioniDAL Then
                    _lblLED_OGGI.Visible = True
                Else
                    _lblLED_OGGI.Visible = False
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Carica Immagini"

    Private Sub A180_MapTouch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            CaricaImmagini()

            _pbp_T07.Visible = _VG_MAPPA_TAVOLIPERMANENTI

            'CUSTOMS

            With _CTRLTouch
                .BackColor = Color.LightGray
                ' IIf evaluates both branches, so each PictureBox image is read even when textures
                ' are off.
                .SETBACKGROUND(IIf(_VG_RISTO_Textures = True, PictureBox10.BackgroundImage, Nothing))
                .TEXTURE_TAVOLO_NEUTRO = IIf(_VG_RISTO_Textures = True, PictureBox0.BackgroundImage, Nothing)
                .TEXTURE_TAVOLO_BLU = IIf(_VG_RISTO_Textures = True, PictureBox1.BackgroundImage, Nothing)
                .TEXTURE_TAVOLO_GIALLO = IIf(_VG_RISTO_Textures = True, PictureBox2.BackgroundImage, Nothing)
                .TEXTURE_TAVOLO_ROSSO = IIf(_VG_RISTO_Textures = True, PictureBox3.BackgroundImage, Nothing)
                .TEXTURE_TAVOLO_VERDE = IIf(_VG_RISTO_Textures = True, PictureBox4.BackgroundImage, Nothing)
                .TEXTURE_TAVOLO_VIOLA = IIf(_VG_RISTO_Textures = True, PictureBox5.BackgroundImage, Nothing)
                ' The clock texture is applied whether or not textures are enabled.
                .TEXTURE_CLOCK = PictureBox6.BackgroundImage
                .TEXTURE_SEDIA = Nothing
                .MODALITAFUNZIONAMENTO = _modalitaProgrammazione
            End With

            DATA_ATTUALE = Now

            If _VG_inizializzazioneAvvenuta Then

                CaricaMatriceGruppiTouch()

                ' A default group of 0 means no group is preselected, so no buttons load.
                If _gruppoPredefinito <> 0 Then
                    ' The shown group is set before the display refresh, which reads the current
                    ' group.
                    _gruppoVisualizzato = _gruppoPredefinito

                    AggiornaVisualizzazioneGruppi()
                    CaricaPulsantiGruppo(_gruppoPredefinito)
                End If

            End If

            'Timer tempo indica ogni x tempo a impostare l'orario di cambiamento cassa

            _timerOGGI.Enabled = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

End Class
