''' <summary>
''' A time picker form that holds one hour and minute pair, lets the user change it, and hands the
''' result back to the object that opened it. Input comes from ten-digit hour and minute keypads,
''' previous and next hour buttons, four quarter-hour pie buttons, two shortcuts for 12:00 and 0:00,
''' and a button for the current time. Each handler changes _ore and _minuti, adjusts or clears the
''' two pending-digit flags, and calls AGGIORNA to refresh the label. Confirming pushes the values
''' to _chiamante based on its runtime type name and closes. The rescaler created in the constructor
''' is disposed in FormClosed.
''' </summary>
Public Class V021_CommonTimeSelector2

#Region " Gestione Form "

    '*******************************************************************
    ' Ridimensionamento
    '*******************************************************************
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    '*******************************************************************
    Private Const NOMEFORM As String = "V021_CommonTimeSelector2"  '<= NOME DELLA FORM
    Private Const MSGPREFX As String = "XXXX"
    ''' <summary>
    ''' When not Nothing, the form becomes an MDI child of this container; when Nothing, the
    ''' constructor zeroes both MDI offsets.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Receives the chosen time in _btnConferma_Click, which selects the target by this object's
    ''' runtime type name.
    ''' </summary>
    Private _chiamante As Object = Nothing
    '*******************************************************************
    Private Const _formWidth As Integer = 512
    ''' <summary>
    ''' Design size used twice: to size the form and as the base size passed to
    ''' RidimensionamentoForm.
    ''' </summary>
    Private Const _formHeight As Integer = 378
    ''' <summary>
    ''' Added to the title-height and border-width arguments of the rescaler; forced to 0 when there
    ''' is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Hour is kept in 0–23 by the buttons and keypads; the constructor stores whatever value the
    ''' caller passes.
    ''' </summary>
    Private _ore As Byte = 0
    Private _minuti As Byte = 0
    ''' <summary>
    ''' True when the last keypad digit may be a tens digit, so the next digit on the same keypad is
    ''' combined with it; most other actions clear both flags.
    ''' </summary>
    Private _oreSTEP2, _minutiSTEP2 As Boolean

    ''' <summary>
    ''' ore and minuti are the starting values shown; they are stored without range checks.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal ore As Byte, ByVal minuti As Byte)
        MyBase.New()
        Try

            '*******************************************************************
            'INIZIALIZZO LA FORM
            Me.InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            'Dimensiono
            With Me
                .Width = _formWidth
                .Height = _formHeight
                'Font
                Dim fontSize As Decimal = 8.25
                ' Rebuilds the font at 8.25 points, keeping the designer's family and style.
                .Font = New Font(Me.Font.FontFamily, CType(fontSize, Single), Me.Font.Style)
                ' Centres on a 1024x768 reference screen: (1024-512)/2 = 256 and (768-378)/2 =
                ' 195, converted implicitly to Integer for Point.
                .Location = New Point((1024 - .Width) / 2, (768 - .Height) / 2)
                ' In a single-line If, both colon-separated assignments belong to the Else, so
                ' both offsets are reset when there is no container.
                If Not IsNothing(._contenitoreMDI) Then .MdiParent = Me._contenitoreMDI Else _offsetMDIX = 0 : _offsetMDIY = 0
            End With

            '*******************************************************************
            'Ridimensionamento
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, _formWidth, _formHeight)
            '*******************************************************************
            CaricaImmagini()
            ' Sets only the window title.
            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Or Libreria_Impostazioni._VG_errMode = enErrorMode.eM_ControlloScaling Then
            Else
            End If

            ' Stored after the layout work so that AGGIORNA below shows them at once.
            Me._ore = ore
            Me._minuti = minuti

            ' Starting with both flags False makes the first keypad digit replace the value
            ' instead of combining with it.
            Me._oreSTEP2 = False
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            ' Every handler in this class uses this pattern: it catches any exception and passes
            ' the trace to Msg.Err instead of propagating it, so the constructor still returns a
            ' form.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#Region " Caricamento Immagini "

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    'Caricamento Lingua
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Selezione Orario..."
            End With


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Releases the rescaler. If F_Application.Clean_GC returns False, an exception is raised so
    ''' the failure is reported through the same Msg.Err path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            '*******************************************************************
            '_CLSrescaleForm
            _CLSrescaleForm.Dispose()
            ' Clearing the field drops the reference to the disposed rescaler.
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
            '*******************************************************************

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    'Disattivazione Form
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                        "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Closes without writing anything back to _chiamante.
    ''' </summary>
    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Hour is shown unpadded and minutes are padded to two digits: _ore 9 and _minuti 5 display as
    ''' "9:05".
    ''' </summary>
    Private Sub AGGIORNA()
        Try
            Me._lblOrario.Text = Me._ore.ToString() & ":" & Format(Me._minuti, "00")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
"", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces both values with the current clock time and discards any half-typed digit.
    ''' </summary>
    Private Sub _btnNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnNow.Click
        Try
            Me._ore = CByte(DateAndTime.Now.Hour)
            Me._minuti = CByte(DateAndTime.Now.Minute)

            Me._oreSTEP2 = False
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPrecedente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPrecedente.Click
        Try
            ' Wraps from 0 to 23; minutes are left as they are.
            If Me._ore = 0 Then Me._ore = 23 Else Me._ore -= 1

            Me._oreSTEP2 = False
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnSuccessivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSuccessivo.Click
        Try
            ' Wraps from 23 to 0; minutes are left as they are.
            If Me._ore = 23 Then Me._ore = 0 Else Me._ore += 1

            Me._oreSTEP2 = False
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the form or any listed button gets focus, focus is moved to _btnConferma, so
    ''' keyboard activation always targets the confirm button.
    ''' </summary>
    Private Sub FocusOnInvio(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, _
            _btnORE0.GotFocus, _btnORE1.GotFocus, _btnORE2.GotFocus, _btnORE3.GotFocus, _btnORE4.GotFocus, _
            _btnORE5.GotFocus, _btnORE6.GotFocus, _btnORE7.GotFocus, _btnORE8.GotFocus, _btnORE9.GotFocus, _
            _btnMIN0.GotFocus, _btnMIN1.GotFocus, _btnMIN2.GotFocus, _btnMIN3.GotFocus, _btnMIN4.GotFocus, _
            _btnMIN5.GotFocus, _btnMIN6.GotFocus, _btnMIN7.GotFocus, _btnMIN8.GotFocus, _btnMIN9.GotFocus, _
            _btnOREC.GotFocus, _btnMINC.GotFocus, _btnAnnulla.GotFocus, _btnNow.GotFocus, _btnPrecedente.GotFocus, _btnSuccessivo.GotFocus
        Try
            Me._btnConferma.Focus()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' On each tick, rewrites the current-time button caption with the present hour and two-digit
    ''' minutes, e.g. "ADESSO" over "14:07".
    ''' </summary>
    Private Sub _timAggiornaOraAttuale_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timAggiornaOraAttuale.Tick
        Try
            Me._btnNow.Text = "ADESSO" & vbCrLf & DateAndTime.Now.Hour & ":" & Format(DateAndTime.Now.Minute, "00")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the ten hour digit buttons. An hour of 1 or 2 may be the first digit of a
    ''' two-digit hour, so it waits for a second digit.
    ''' </summary>
    Private Sub _btnORE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnORE0.Click, _btnORE1.Click, _btnORE2.Click, _btnORE3.Click, _btnORE4.Click, _btnORE5.Click, _btnORE6.Click, _btnORE7.Click, _btnORE8.Click, _btnORE9.Click
        Try
            ' The digit is the eighth character of the control name, since "_btnORE" has seven
            ' characters: "_btnORE7" yields 7.
            Dim num As Byte = CType(Mid(CType(sender, System.Windows.Forms.Control).Name, 8, 1), Byte)
            ' First digit: it replaces the hour outright. 0 and 3–9 are complete hours, while 1
            ' and 2 set the flag.
            If Not Me._oreSTEP2 Then
                Me._ore = num
                Select Case Me._ore
                    Case 1, 2
                        Me._oreSTEP2 = True
                    Case Else
                End Select
            Else
                ' Second digit: 1 then 5 gives 15 and 2 then 3 gives 23. After 2, a digit of 4 or
                ' more cannot form a valid hour, so it becomes the new hour by itself, e.g. 2 then
                ' 7 gives 7.
                Select Case Me._ore
                    Case 1
                        Me._ore = CType(num + 10, Byte)
                    Case 2
                        If num < 4 Then Me._ore = CType(num + 20, Byte) Else Me._ore = num
                    Case Else
                End Select
                ' Every result of the combination above is 4–9 or 10–23, never 1 or 2, so this
                ' branch ends by clearing the flag.
                Select Case Me._ore
                    Case 1, 2
                        Me._oreSTEP2 = True
                    Case Else
                        Me._oreSTEP2 = False
                End Select
            End If

            ' Typing an hour abandons any half-typed minute.
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the ten minute digit buttons. Minutes 1–5 may be the tens digit of 10–59, so they
    ''' wait for a second digit.
    ''' </summary>
    Private Sub _btnMIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnMIN0.Click, _btnMIN1.Click, _btnMIN2.Click, _btnMIN3.Click, _btnMIN4.Click, _btnMIN5.Click, _btnMIN6.Click, _btnMIN7.Click, _btnMIN8.Click, _btnMIN9.Click
        Try
            ' Same name slicing as the hour keypad: "_btnMIN4" yields 4.
            Dim num As Byte = CType(Mid(CType(sender, System.Windows.Forms.Control).Name, 8, 1), Byte)
            ' First digit: 0 or 6–9 is a complete minute (6 shows ":06"), while 1–5 set the flag.
            If Not Me._minutiSTEP2 Then
                Me._minuti = num
                Select Case Me._minuti
                    Case 1, 2, 3, 4, 5
                        Me._minutiSTEP2 = True
                    Case Else
                End Select
            Else
                Select Case Me._minuti
                    Case 1, 2, 3, 4, 5
                        ' Tens times ten plus the new digit: 4 then 7 gives 47, and 5 then 9 gives
                        ' 59, the largest reachable value.
                        Me._minuti = CType(num + Me._minuti * 10, Byte)
                    Case Else
                End Select
                ' After combining, the value is at least 10, so the flag is cleared and the next
                ' digit starts a new minute.
                Select Case Me._minuti
                    Case 1, 2, 3, 4, 5
                        Me._minutiSTEP2 = True
                    Case Else
                        Me._minutiSTEP2 = False
                End Select
            End If

            ' Typing a minute abandons any half-typed hour.
            Me._oreSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the empty circle for the :00 choice, inset 3 pixels on each side; a 50x50 box gives an
    ''' ellipse at (3,3) sized 43x43.
    ''' </summary>
    Private Sub _pcb_00_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_00.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim sottrazione As Integer = 3

            Dim disegno As Rectangle = New Rectangle(0 + sottrazione, 0 + sottrazione, Me._pcb_00.Width - 1 - (sottrazione * 2), Me._pcb_00.Height - 1 - (sottrazione * 2))
            Dim disegnoAdg As RectangleF = New RectangleF(0 + sottrazione, 0 + sottrazione, Me._pcb_00.Width - 1 - (sottrazione * 2), Me._pcb_00.Height - 1 - (sottrazione * 2))

            e.Graphics.DrawEllipse(System.Drawing.Pens.Blue, disegnoAdg)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Same circle as the :00 button plus a filled quarter.
    ''' </summary>
    Private Sub _pcb_15_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_15.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim sottrazione As Integer = 3

            Dim disegno As Rectangle = New Rectangle(0 + sottrazione, 0 + sottrazione, Me._pcb_15.Width - 1 - (sottrazione * 2), Me._pcb_15.Height - 1 - (sottrazione * 2))
            Dim disegnoAdg As RectangleF = New RectangleF(0 + sottrazione, 0 + sottrazione, Me._pcb_15.Width - 1 - (sottrazione * 2), Me._pcb_15.Height - 1 - (sottrazione * 2))

            e.Graphics.DrawEllipse(System.Drawing.Pens.Blue, disegnoAdg)
            ' GDI+ angles are clockwise from the positive x-axis, so a start of 270 is the top; a
            ' 90-degree sweep fills from 12 to 3 o'clock, like a clock face at quarter past.
            e.Graphics.FillPie(System.Drawing.Brushes.Blue, disegno, 270, 90)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _pcb_30_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_30.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim sottrazione As Integer = 3

            Dim disegno As Rectangle = New Rectangle(0 + sottrazione, 0 + sottrazione, Me._pcb_30.Width - 1 - (sottrazione * 2), Me._pcb_30.Height - 1 - (sottrazione * 2))
            Dim disegnoAdg As RectangleF = New RectangleF(0 + sottrazione, 0 + sottrazione, Me._pcb_30.Width - 1 - (sottrazione * 2), Me._pcb_30.Height - 1 - (sottrazione * 2))

            e.Graphics.DrawEllipse(System.Drawing.Pens.Blue, disegnoAdg)
            ' A 180-degree sweep from the top fills the right half, matching half past.
            e.Graphics.FillPie(System.Drawing.Brushes.Blue, disegno, 270, 180)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _pcb_45_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcb_45.Paint
        Try
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim sottrazione As Integer = 3

            Dim disegno As Rectangle = New Rectangle(0 + sottrazione, 0 + sottrazione, Me._pcb_45.Width - 1 - (sottrazione * 2), Me._pcb_45.Height - 1 - (sottrazione * 2))
            Dim disegnoAdg As RectangleF = New RectangleF(0 + sottrazione, 0 + sottrazione, Me._pcb_45.Width - 1 - (sottrazione * 2), Me._pcb_45.Height - 1 - (sottrazione * 2))

            e.Graphics.DrawEllipse(System.Drawing.Pens.Blue, disegnoAdg)
            ' A 270-degree sweep from the top leaves only the upper-left quarter empty, matching
            ' quarter to.
            e.Graphics.FillPie(System.Drawing.Brushes.Blue, disegno, 270, 270)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets minutes from the clicked pie's control name. A name outside the four cases leaves
    ''' minutes unchanged but still clears the flags and redraws.
    ''' </summary>
    Private Sub Minuti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcb_00.Click, _pcb_15.Click, _pcb_30.Click, _pcb_45.Click
        Try

            Select Case CType(sender, System.Windows.Forms.Control).Name
                Case "_pcb_00"
                    Me._minuti = 0
                Case "_pcb_15"
                    Me._minuti = 15
                Case "_pcb_30"
                    Me._minuti = 30
                Case "_pcb_45"
                    Me._minuti = 45
            End Select

            Me._oreSTEP2 = False
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets exactly 12:00 and discards pending digits.
    ''' </summary>
    Private Sub _pcbSole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbSole.Click
        Try
            Me._ore = 12
            Me._minuti = 0

            Me._oreSTEP2 = False
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets exactly 0:00 and discards pending digits.
    ''' </summary>
    Private Sub _pcbLuna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbLuna.Click
        Try
            Me._ore = 0
            Me._minuti = 0

            Me._oreSTEP2 = False
            Me._minutiSTEP2 = False

            AGGIORNA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the time to the caller, then closes. The first two caller types receive it through
    ''' their ORE and MINUTI properties, the third through RiceviOraDaRemoto, and any other type
    ''' receives nothing, although the form still closes.
    ''' </summary>
    Private Sub _btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnConferma.Click
        Try
            ' GetType().ToString() gives the namespace-qualified type name, so the match is exact:
            ' a derived type, or the same class in another namespace, falls through every case.
            Select Case Me._chiamante.GetType().ToString()
                Case "Retail.A183_MapTouch_Prenotazioni"
                    CType(Me._chiamante, Retail.A183_MapTouch_Prenotazioni).ORE = Me._ore
                    CType(Me._chiamante, Retail.A183_MapTouch_Prenotazioni).MINUTI = Me._minuti
                Case "Retail.A184_GestioneAsporto"
                    CType(Me._chiamante, Retail.A184_GestioneAsporto).ORE = Me._ore
                    CType(Me._chiamante, Retail.A184_GestioneAsporto).MINUTI = Me._minuti
                Case "Retail.Z034_SELRILIA_Stampe"
                    CType(Me._chiamante, Retail.Z034_SELRILIA_Stampe).RiceviOraDaRemoto(Me._ore, Me._minuti)
            End Select

            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, _
                    "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
