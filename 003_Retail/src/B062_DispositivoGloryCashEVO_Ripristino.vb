Public Class B062_DispositivoGloryCashEVO_Ripristino
    '********************************************************************************
    ' Nome Modulo       : B062_DispositivoGloryCashEVO_Ripristino.vb
    '
    ' Data di creazione : 17-12-2009
    '
    ' Revisione ----- |  DESCRIZIONE 
    '   1.00            PRIMA STESURA
    '
    '********************************************************************************

    Private _CLSrescaleForm As RidimensionamentoForm = Nothing


    ' MESSAGGIO DI ERRORE PER RICERCA: ????

    Private Const NOMEFORM As String = "B062_DispositivoGloryCashEVO_Ripristino"
    Private Const MSGPREFX As String = "????"

#Region " generali "


    '--- CONTENITORE MDI DEL FORM
    Private _contenitoreMDI As Form = Nothing

    ''' <summary>
    ''' The reset handler casts this to B060_DispositivoGloryCashEVO, so the caller must be of that
    ''' type, or the reset fails with an error message.
    ''' </summary>
    Private _chiamante As Object = Nothing

    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ' Id della voce di traccia scritta al reset
    Private Enum StatoDispositivo As Integer
        DISPOSITIVO_ERRORE_RILEVATO = 2
    End Enum

    ' Stato di partenza della macchina a stati di B060 (rilegge lo stato del dispositivo)
    Private Enum StatoCarico As Integer
        RESET = 0
    End Enum
#End Region

#Region " new "

    '--------------------------------------------------
    'Nome   : New
    'Scopo  : Costruttore della Classe
    '--------------------------------------------------
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' Errors during construction are shown to the operator rather than thrown, so the caller
        ' still receives a form object.
        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            '--- Aggiunge qualsiasi inizilizzazione dopo la chiamata a InitializeComponent().
            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI

            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            '--- DICHIARA QUI LE DIMENSIONI INIZIALI TOTALI IN PIXEL PER QUESTO FORM IN QUESTA RISOLUZIONE
            '--- (poi la classe le ridimensiona automaticamente in base a quelle effettive)

            Dim wTOT As Integer = 840
            Dim hTOT As Integer = 460

            ' Centres the form on the 1024x768 design screen: (1024 - 840) / 2 = 92 and (768 -
            ' 460) / 2 = 154.
            Dim xTOT As Integer = CInt((1024 - wTOT) / 2)
            Dim yTOT As Integer = CInt((768 - hTOT) / 2)

            With Me
                '--- IMPOSTA LA DIMENSIONE REALE TOTALE INIZIALE
                .Width = wTOT
                .Height = hTOT
                '--- IMPOSTA LA PROPRIETA' FONT SU TUTTO IL FORM
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                '--- POSIZIONE INIZIALE AL CENTRO SCHERMO.
                If Not IsNothing(_contenitoreMDI) Then
                    ' As an MDI child the location is relative to the parent's client area, so the
                    ' form starts at its top-left corner.
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    .Location = New System.Drawing.Point(xTOT, yTOT)
                End If
                '--- SE ESISTE IL CONTENITORE MDI PADRE ALLORA BISOGNA IMPOSTARE IL FORM SULL'APPLICAZION
                '--- OPPURE SU UN ALTRO FORM.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent the offsets are reset to zero, so the values passed in
                    ' never shift a standalone form.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The helper rescales from the 1024x768 design resolution to the real one, and the MDI
            ' offsets are added to the title height and border width. It must be created after
            ' Width and Height are set, because it is also given wTOT and hTOT as the design size.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, wTOT, hTOT)

            ' CARICA IMMAGINI
            CaricaImmagini()

            ' CARICA TESTI
            CaricaTesti()

            ' SE SI STA ESEGUENDO IL DEBUG DELLA GRAFICA ALLORA ...
            If _VG_errMode = 144 Then
            End If

        Catch ex As Exception
            '--- GESTIONE DEGLI ERRORI
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

#Region " Procedure gestione form "

    Private Sub CaricaImmagini()
        Try

            With Me
            End With
            ' GESTIONE DEGLI ERRORI
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            ' ASSEGNAZIONE TESTI ALLE LABEL, BUTTON ...


            With Me
            End With
            ' GESTIONE DEGLI ERRORI
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Me.Close()

            ' GESTIONE DEGLI ERRORI
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Procedure Eventi Form "

    Private Sub Me_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        Try
            ' GESTIONE DEGLI ERRORI
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            ' GESTIONE DEGLI ERRORI
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result from Clean_GC is turned into an exception, so it is reported through
            ' the same error handler.
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")

            ' GESTIONE DEGLI ERRORI
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            Close()
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnRESET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRESET.Click
        Try

            ' If the operator declines, nothing is sent to the device and the button stays
            ' enabled.
            If Not Msg.Question("Riavviare il dispositivo?", True, 0) Then Exit Sub

            ' Disabled before the request is sent, so a second click cannot ask for another reset.
            _btnRESET.Enabled = False
            DirectCast(_chiamante, B060_DispositivoGloryCashEVO).FUNC_ResetOperation()
            DirectCast(_chiamante, B060_DispositivoGloryCashEVO).TraceApp(Diagnostics.TraceEventType.Critical Or Diagnostics.TraceEventType.Error Or Diagnostics.TraceEventType.Warning Or Diagnostics.TraceEventType.Information, StatoDispositivo.DISPOSITIVO_ERRORE_RILEVATO, "Reset required after error...")

            Msg.Info("Reset dispositivo, confermare quando il dispositivo è pronto...", True, 0)
            ' The controller state is set to RESET only after the reset request, the trace entry
            ' and the operator message have all completed.
            DirectCast(_chiamante, B060_DispositivoGloryCashEVO).statoController = StatoCarico.RESET

            ' GESTIONE DEGLI ERRORI
        Catch exc As Exception
            Msg.Err(GestioneErrori.TraceErr(exc, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception

        End Try


    End Sub

End Class
