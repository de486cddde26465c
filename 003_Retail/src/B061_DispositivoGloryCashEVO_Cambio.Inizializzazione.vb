Imports System.Data.SqlClient
Imports System.Math

Partial Public Class B061_DispositivoGloryCashEVO_Cambio
    Inherits System.Windows.Forms.Form

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' The style bit is ORed in, so the base class style is kept. The form is then closed
            ' through its own button, which calls Close.
            cp.ClassStyle = cp.ClassStyle Or CP_NOCLOSE_BUTTON
            Return cp
        End Get
    End Property

#Region "DICHIARAZIONE COSTANTI"

#End Region

#Region "DICHIARAZIONE OGGETTI"
#End Region

#Region "DICHIARAZIONE VARIABILI"

    Dim _importoDaCambiare As Integer = 0

    Dim _valoreAttualeCoin As Integer = 0
    Dim _valoreAttualeNote As Integer = 0
    Dim _valoreAttuale As Integer = 0
    Dim _gapAttuale As Integer = 0

    ' Se true significa che la modalita' della form è solo per effettuare un prelievo dettagliato quindi i parametri come Auto/Manual e tagli coin potrebbero non essere popolati
    Dim _prelievoDettagliatoMODE As Boolean = False

#End Region

#Region "INIZIALIZZAZIONE"

    ''' <summary>
    ''' Each Txxxxx argument is the number of pieces available for the denomination whose value in
    ''' cents is in its name, so T00050 is 0.50 and T50000 is 500.00. importoDaCambiare is in cents
    ''' as well, and 0 switches the form to detailed withdrawal mode.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal,
                   ByVal importoDaCambiare As Integer,
                   ByVal T00001 As Integer, ByVal T00002 As Integer, ByVal T00005 As Integer, ByVal T00010 As Integer, ByVal T00020 As Integer, ByVal T00050 As Integer,
                   ByVal T00100 As Integer, ByVal T00200 As Integer, ByVal T00500 As Integer, ByVal T01000 As Integer, ByVal T02000 As Integer, ByVal T05000 As Integer,
                   ByVal T10000 As Integer, ByVal T20000 As Integer, ByVal T50000 As Integer)
        Try
            Dim Left As Integer
            Dim Top As Integer
            Dim largForm As Integer
            Dim altForm As Integer
            Dim fontSize As Decimal

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Sizes are in pixels of the 1024x768 design resolution, and RidimensionamentoForm
            ' rescales them. When not in MDI, the form is centred there: Left = (1024 - 910) / 2 =
            ' 57, and Top = 101.5, which VB rounds half to even when storing it in an Integer,
            ' giving 102.
            largForm = 910
            altForm = 565
            ' RELATIVE ALLA RISOLUZIONE DI PROGETTAZIONE
            ' Pri: coordinateForm
            Left = (1024 - largForm) / 2
            Top = (768 - altForm) / 2
            ' Pri: coordinateForm
            With Me
                .Width = largForm
                .Height = altForm

                ' Pri: fontSettings
                fontSize = 8.25D
                ' The font size is fixed at 8.25 points while the family and style are kept.
                ' RidimensionamentoForm then scales it together with the controls.
                .Font = New Font(.Font.FontFamily, CType(fontSize, Single), .Font.Style)
                ' Pri: fontSettings

                If (Not IsNothing(_contenitoreMDI)) Then
                    ' Pri: coordinateForm
                    ' In modalita MDI il Left e il top sono relativi al contenitore MDI
                    .Location = New Point(0, 0)
                    '\ Pri: coordinateForm
                Else
                    ' Pri: coordinateForm
                    .Location = New Point(Left, Top)
                    '\ Pri: coordinateForm
                End If
            End With

            ' Gestione dell'eventuale contenitore MDI
            ' In questo modo smbolo che sono nel caso la form è stata chiamata con un suo contenitore come MDI parent
            ' la aggancio al contenitore e CMQ resetto i valori di offset
            If (Not IsNothing(_contenitoreMDI)) Then
                ' Pri: mdiForm
                Me.MdiParent = _contenitoreMDI
                '\ Pri: mdiForm
            Else
                ' Without an MDI container the offsets are zeroed, so the rescale below uses only
                ' the global title and border metrics. This must stay before the
                ' RidimensionamentoForm is created.
                _offsetMDIX = 0
                _offsetMDIY = 0
            End If

            ' Pri: rescale
            With Me
                ' The MDI offsets are added to the title height and border width. The form
                ' therefore rescales inside the container's client area when it has an MDI parent.
                _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, largForm, altForm)
            End With
            '\ Pri: rescale

            ' ----------------------------------------------------------------------------------------
            ' ----------------------------------------------------------------------------------------
            ' CODICE PERSONALIZZATO CHE LA FORM VUOLE ESEGUIRE PER INIZIALIZZARE SE STESSA
            ' ----------------------------------------------------------------------------------------
            ' Carco i controlli nella form
            CaricaImmagini()
            CaricaTesti()
            ' ----------------------------------------------------------------------------------------
            ' ----------------------------------------------------------------------------------------

            ' Gestione ERR modalita DEBUG
            ' Pri: modaliteErrDocker
            If _VG_errMode = 144 Then
            End If
            '\ Pri: modaliteErrDocker

            _importoDaCambiare = importoDaCambiare

            ' La modalità di prelievo dettagliato è quella in cui il form visualizza solo i pulsanti per il prelievo in quantita per i tagli
            ' passati come parametro facendo tacere cmq tutto quello che riguarda il prelievo Automatico
            _prelievoDettagliatoMODE = (_importoDaCambiare = 0)

            ' Only an amount of exactly 0 selects detailed mode. A negative amount leaves the AUTO
            ' button visible, yet it hides every denomination, because no amount below 1 passes
            ' the ">= value" tests in INIZIALIZZA.
            If (_prelievoDettagliatoMODE) Then
                Me._btnAUTO.Visible = False
            End If

            ' The availability counts are copied into form state here. GET_DISPONIBILITA_BY_TAGLIO
            ' and INIZIALIZZA read these fields, not the arguments.
            _D00001 = T00001
            _D00002 = T00002
            _D00005 = T00005
            _D00010 = T00010
            _D00020 = T00020
            _D00050 = T00050
            _D00100 = T00100
            _D00200 = T00200
            _D00500 = T00500
            _D01000 = T01000
            _D02000 = T02000
            _D05000 = T05000
            _D10000 = T10000
            _D20000 = T20000
            _D50000 = T50000

            ' The first Refresh paints the form after the images, texts and counts are loaded.
            ' INIZIALIZZA refreshes again after it changes visibility.
            Refresh()
            ' INIZIALIZZA reads _importoDaCambiare, _prelievoDettagliatoMODE and the _Dxxxxx
            ' counts, so it must stay after all three are assigned. Moving it earlier would build
            ' the rows from zero counts and hide them all.
            INIZIALIZZA()

        Catch ex As Exception
            ' Errors in the constructor are reported through Msg.Err and not rethrown. The caller
            ' still receives the form, possibly with only part of its setup done.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            ' Carico le immagini nella form
            With Me
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub CaricaTesti()
        Try

            ' Carico i testi nella form 
            With Me
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(sender As Object, e As EventArgs)
        Try
            ' Close raises Closing and then FormClosed, where the rescale helper is disposed.
            Me.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Try
            ' non torno automaticamente al form chiamante se viene chiuso perche' potrei essre un MDI
            ' Codice per disattivazione della form
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Codice per chiusura della form
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Dispose e Azzeramento del Form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Clean_GC shows its own messages, and the exception only sends a false result through
            ' the same catch and report path as other errors.
            If Not F_Application.Clean_GC() Then
                ' La funzione al suo interno gestisce i propri messaggi di errore
                ' Notifico con la generazione di una eccezione
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub INIZIALIZZA()
        Try
            Dim isVisible As Boolean

            ' The amount is kept in cents and divided by 100 only for display, for example 1250
            ' gives 12.50 and 123456 gives 1,234.56. The separators follow the current culture.
            _lblTOTALEDACAMBIARE.Text = Format(_importoDaCambiare / 100, "#,##0.00")

            ' Mostro solo i bottoni per il tipo di cent selezionato
            isVisible = ((_D00001 > 0) And ((_importoDaCambiare >= 1) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00001.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00001.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00001.Visible = isVisible
            ' A denomination row is shown only if at least one piece is available and, outside
            ' detailed mode, its value does not exceed the amount. With 1250 (12.50) to change,
            ' 10.00 is shown and 20.00 is hidden even if in stock. IIf evaluates both branches and
            ' returns an Object that becomes the label text, so hidden rows show "0".
            _lblCount_00001.Text = IIf(isVisible, _D00001, 0)
            ' --- Button ---
            _bnP_00001.Visible = isVisible
            _bnM_00001.Visible = isVisible
            _bnX_00001.Visible = isVisible

            isVisible = ((_D00002 > 0) And ((_importoDaCambiare >= 2) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00002.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00002.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00002.Visible = isVisible
            _lblCount_00002.Text = IIf(isVisible, _D00002, 0)
            ' --- Button ---
            _bnP_00002.Visible = isVisible
            _bnM_00002.Visible = isVisible
            _bnX_00002.Visible = isVisible

            isVisible = ((_D00005 > 0) And ((_importoDaCambiare >= 5) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00005.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00005.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00005.Visible = isVisible
            _lblCount_00005.Text = IIf(isVisible, _D00005, 0)
            ' --- Button ---
            _bnP_00005.Visible = isVisible
            _bnM_00005.Visible = isVisible
            _bnX_00005.Visible = isVisible

            isVisible = ((_D00010 > 0) And ((_importoDaCambiare >= 10) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00010.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00010.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00010.Visible = isVisible
            _lblCount_00010.Text = IIf(isVisible, _D00010, 0)
            ' --- Button ---
            _bnP_00010.Visible = isVisible
            _bnM_00010.Visible = isVisible
            _bnX_00010.Visible = isVisible

            isVisible = ((_D00020 > 0) And ((_importoDaCambiare >= 20) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00020.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00020.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00020.Visible = isVisible
            _lblCount_00020.Text = IIf(isVisible, _D00020, 0)
            ' --- Button ---
            _bnP_00020.Visible = isVisible
            _bnM_00020.Visible = isVisible
            _bnX_00020.Visible = isVisible

            isVisible = ((_D00050 > 0) And ((_importoDaCambiare >= 50) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00050.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00050.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00050.Visible = isVisible
            _lblCount_00050.Text = IIf(isVisible, _D00050, 0)
            ' --- Button ---
            _bnP_00050.Visible = isVisible
            _bnM_00050.Visible = isVisible
            _bnX_00050.Visible = isVisible

            isVisible = ((_D00100 > 0) And ((_importoDaCambiare >= 100) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00100.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00100.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00100.Visible = isVisible
            _lblCount_00100.Text = IIf(isVisible, _D00100, 0)
            ' --- Button ---
            _bnP_00100.Visible = isVisible
            _bnM_00100.Visible = isVisible
            _bnX_00100.Visible = isVisible


            isVisible = ((_D00200 > 0) And ((_importoDaCambiare >= 200) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00200.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00200.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00200.Visible = isVisible
            _lblCount_00200.Text = IIf(isVisible, _D00200, 0)
            ' --- Button ---
            _bnP_00200.Visible = isVisible
            _bnM_00200.Visible = isVisible
            _bnX_00200.Visible = isVisible

            isVisible = ((_D00500 > 0) And ((_importoDaCambiare >= 500) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_00500.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_00500.Visible = isVisible
            ' --- Label Count ---
            _lblCount_00500.Visible = isVisible
            _lblCount_00500.Text = IIf(isVisible, _D00500, 0)
            ' --- Button ---
            _bnP_00500.Visible = isVisible
            _bnM_00500.Visible = isVisible
            _bnX_00500.Visible = isVisible


            isVisible = ((_D01000 > 0) And ((_importoDaCambiare >= 1000) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_01000.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_01000.Visible = isVisible
            ' --- Label Count ---
            _lblCount_01000.Visible = isVisible
            _lblCount_01000.Text = IIf(isVisible, _D01000, 0)
            ' --- Button ---
            _bnP_01000.Visible = isVisible
            _bnM_01000.Visible = isVisible
            _bnX_01000.Visible = isVisible

            isVisible = ((_D02000 > 0) And ((_importoDaCambiare >= 2000) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_02000.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_02000.Visible = isVisible
            ' --- Label Count ---
            _lblCount_02000.Visible = isVisible
            _lblCount_02000.Text = IIf(isVisible, _D02000, 0)
            ' --- Button ---
            _bnP_02000.Visible = isVisible
            _bnM_02000.Visible = isVisible
            _bnX_02000.Visible = isVisible


            isVisible = ((_D05000 > 0) And ((_importoDaCambiare >= 5000) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_05000.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_05000.Visible = isVisible
            ' --- Label Count ---
            _lblCount_05000.Visible = isVisible
            _lblCount_05000.Text = IIf(isVisible, _D05000, 0)
            ' --- Button ---
            _bnP_05000.Visible = isVisible
            _bnM_05000.Visible = isVisible
            _bnX_05000.Visible = isVisible


            isVisible = ((_D10000 > 0) And ((_importoDaCambiare >= 10000) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_10000.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_10000.Visible = isVisible
            ' --- Label Count ---
            _lblCount_10000.Visible = isVisible
            _lblCount_10000.Text = IIf(isVisible, _D10000, 0)
            ' --- Button ---
            _bnP_10000.Visible = isVisible
            _bnM_10000.Visible = isVisible
            _bnX_10000.Visible = isVisible


            isVisible = ((_D20000 > 0) And ((_importoDaCambiare >= 20000) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_20000.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_20000.Visible = isVisible
            ' --- Label Count ---
            _lblCount_20000.Visible = isVisible
            _lblCount_20000.Text = IIf(isVisible, _D20000, 0)
            ' --- Button ---
            _bnP_20000.Visible = isVisible
            _bnM_20000.Visible = isVisible
            _bnX_20000.Visible = isVisible


            isVisible = ((_D50000 > 0) And ((_importoDaCambiare >= 50000) Or (_prelievoDettagliatoMODE)))
            ' --- Label Tipo ---
            _lblSET_50000.Visible = isVisible
            ' --- PictureBox Tipo ---
            _pcb_50000.Visible = isVisible
            ' --- Label Count ---
            _lblCount_50000.Visible = isVisible
            _lblCount_50000.Text = IIf(isVisible, _D50000, 0)
            ' --- Button ---
            _bnP_50000.Visible = isVisible
            _bnM_50000.Visible = isVisible
            _bnX_50000.Visible = isVisible

            ' Selected quantities are cleared only after visibility is decided. RESET_QUOTE also
            ' recalculates totals, so the display starts consistent with zero pieces chosen.
            RESET_QUOTE()

            Refresh()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub



    Private Sub RESET_QUOTE()
        Try
            ' All fifteen selections are zeroed first and the totals are recalculated once
            ' afterwards.
            _S00001 = 0
            _S00002 = 0
            _S00005 = 0
            _S00010 = 0
            _S00020 = 0
            _S00050 = 0
            _S00100 = 0
            _S00200 = 0
            _S00500 = 0
            _S01000 = 0
            _S02000 = 0
            _S05000 = 0
            _S10000 = 0
            _S20000 = 0
            _S50000 = 0

            RICALCOLO_TOTALI_REFRESH()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' Set del count per taglio
    Private Sub SET_TAGLIO_BY_VALORE(ByVal taglio As Integer, ByVal quantita As Integer)
        Try
            ' The denomination is in cents and must be one of the fifteen listed values. Any other
            ' value changes no count, but the totals are still recalculated. quantita is stored as given,
            ' with no check here against the available count.
            Select Case taglio
                Case 1
                    _S00001 = quantita
                Case 2
                    _S00002 = quantita
                Case 5
                    _S00005 = quantita
                Case 10
                    _S00010 = quantita
                Case 20
                    _S00020 = quantita
                Case 50
                    _S00050 = quantita
                Case 100
                    _S00100 = quantita
                Case 200
                    _S00200 = quantita
                Case 500
                    _S00500 = quantita
                Case 1000
                    _S01000 = quantita
                Case 2000
                    _S02000 = quantita
                Case 5000
                    _S05000 = quantita
                Case 10000
                    _S10000 = quantita
                Case 20000
                    _S20000 = quantita
                Case 50000
                    _S50000 = quantita
            End Select

            RICALCOLO_TOTALI_REFRESH()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GET_VALORE_BY_TAGLIO(ByVal taglio As Integer) As Integer
        Dim ris As Integer = 0

        Try
            ' An unknown denomination, or any error, yields 0, so callers can treat it as nothing
            ' selected.
            Select Case taglio
                Case 1
                    ris = _S00001
                Case 2
                    ris = _S00002
                Case 5
                    ris = _S00005
                Case 10
                    ris = _S00010
                Case 20
                    ris = _S00020
                Case 50
                    ris = _S00050
                Case 100
                    ris = _S00100
                Case 200
                    ris = _S00200
                Case 500
                    ris = _S00500
                Case 1000
                    ris = _S01000
                Case 2000
                    ris = _S02000
                Case 5000
                    ris = _S05000
                Case 10000
                    ris = _S10000
                Case 20000
                    ris = _S20000
                Case 50000
                    ris = _S50000
            End Select

        Catch ex As Exception
            ' Gestione errore e torno cmq un count a 0 per non interrompere il flow
            ris = 0
        End Try

        ' Mando il valore del tipo di cent richiesto
        GET_VALORE_BY_TAGLIO = ris
    End Function

    Private Function GET_DISPONIBILITA_BY_TAGLIO(ByVal taglio As Integer) As Integer
        Dim ris As Integer = 0

        Try
            ' An unknown denomination, or any error, yields 0 available, the same as an empty
            ' slot, which INIZIALIZZA also treats as hidden.
            Select Case taglio
                Case 1
                    ris = _D00001
                Case 2
                    ris = _D00002
                Case 5
                    ris = _D00005
                Case 10
                    ris = _D00010
                Case 20
                    ris = _D00020
                Case 50
                    ris = _D00050
                Case 100
                    ris = _D00100
                Case 200
                    ris = _D00200
                Case 500
                    ris = _D00500
                Case 1000
                    ris = _D01000
                Case 2000
                    ris = _D02000
                Case 5000
                    ris = _D05000
                Case 10000
                    ris = _D10000
                Case 20000
                    ris = _D20000
                Case 50000
                    ris = _D50000
            End Select

        Catch ex As Exception
            ' Gestione errore e torno cmq un count a 0 per non interrompere il flow
            ris = 0
        End Try

        ' Mando il valore del tipo di cent richiesto
        GET_DISPONIBILITA_BY_TAGLIO = ris
    End Function

#End Region

End Class
