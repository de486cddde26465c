' A form for printing fidelity cards. It collects a range of customers, a card type and a number
' of labels, then opens a ReportViewer for the fidelity cards report with those values. The
' constructor sizes the form, attaches it to the MDI container when one is given, builds the
' rescaler and loads the captions. Each search button sets _dalClientePress before opening the
' customer search dialog. The Cliente property uses that flag to decide which textbox gets the
' customer name. The plus, minus and lost-focus handlers keep _etichetteDaStampare and its textbox
' in step. On close, the rescaler is disposed and the GC helper is run.
Partial Public Class A084_StampaCards

#Region "Dichiarazioni"

#End Region 'Dichiarazioni

#Region "Initialize"

    ''' <summary>
    ''' Created at the end of the constructor and disposed in Me_FormClosed, which assumes it is not
    ''' Nothing.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A084_StampaCards"
    Private Const MSGPREFX As String = "0062"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0.0
    Private _offsetMDIY As Decimal = 0.0

    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Dim _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' Number of labels passed to the report. The minus and lost-focus handlers keep it at 1 or
    ''' more, while plus raises it with no upper limit.
    ''' </summary>
    Private _etichetteDaStampare As Integer = 1
    ''' <summary>
    ''' Chooses the textbox that Cliente fills: True means "from", False means "to". It starts True,
    ''' so a value set before either search button is pressed goes to the "from" box.
    ''' </summary>
    Private _dalClientePress As Boolean = True

    ''' <summary>
    ''' The customer's denominazione goes into the "from" or "to" textbox, depending on the last
    ''' search button pressed. If value is Nothing, the access fails, and the error is reported
    ''' through Msg.Err instead of being thrown.
    ''' </summary>
    Public WriteOnly Property Cliente() As _Strutture.Cliente
        Set(ByVal value As _Strutture.Cliente)
            Try
                If _dalClientePress Then
                    WriteTextValue(_txtDalCliente, value.denominazione)
                Else
                    WriteTextValue(_txtAlCliente, value.denominazione)
                End If
            Catch ex As Exception
                Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' chiamante and contenitoreMDI are stored. The offsets shift the rescaler's origin when the
    ''' form lives inside an MDI container.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        ' Chiamata richiesta dalla finestra di progettazione.
        Try
            ' This call is required by the Windows Form Designer.
            Me.InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 491
                .Height = 186
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                .Location = New Point(0, 0)

                ' Without a container the offsets are reset to zero, so the rescaler does not
                ' shift the form for a parent that is not there.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0.0
                    ._offsetMDIY = 0.0
                End If
            End With

            ' Scales from a 1024x768 reference layout with a base size of 491x186, the same size
            ' set just above. The MDI Y offset is added to the title height and the X offset to
            ' the border width.
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 491, 186)

            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            _ds = New DataSet

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' Captions come from _DG with keys starting 0062, the same value as MSGPREFX. The
                ' title gets three leading spaces.
                .Text = "   " & _DG("00620001")
                ._bnPiu.Text = _DG("00620002") '"+"
                ._bnMeno.Text = _DG("00620003") '"-"
                ' The textbox starts from the resource text, while _etichetteDaStampare starts at
                ' 1. The two only match after a plus, minus or lost-focus event.
                ._txtNumFidelity.Text = _DG("00620004") '"1"
                ._lblNumFidelity.Text = _DG("00620005") '"Numero Fidelity da stampare"
                ._bnAnnulla.Text = _DG("00620006") '"Annulla"
                ._bnEsegui.Text = _DG("00620007") '"Esegui Anteprima a Video"
                ._cmbTipoFidelity.Text = _DG("00620008") '"TUTTE"
                ._lblTipoFidelity.Text = _DG("00620009") '"Tipo Fidelity da stampare"
                ._lblAlCliente.Text = _DG("00620010") '"Al cliente..."
                ._bnRicercaAlCliente.Text = _DG("00620011") '"..."
                ._lblDalCliente.Text = _DG("00620012") '"Dal cliente..."
                ._bnRicercaDalCliente.Text = _DG("00620013") '"..."
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region 'Initialize

#Region "Closing"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Chiusura della form
        Try
            ' Disposed before the GC helper runs, so the helper also frees the rescaler's
            ' resources.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'richiamo FORZATO DEL garbage collector per liberare memoria
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Change Property"


#End Region 'Change Property


#Region "EventHandler"

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMeno.Click

        ' The guard keeps the count at 1 or more: at 2 a click gives 1, and at 1 the count stays
        ' 1.
        If _etichetteDaStampare > 1 Then
            _etichetteDaStampare -= 1
            _txtNumFidelity.Text = _etichetteDaStampare.ToString
        End If
    End Sub

    Private Sub _bnPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnPiu.Click

        _etichetteDaStampare += 1
        _txtNumFidelity.Text = _etichetteDaStampare.ToString
    End Sub

    Private Sub _txtNumFidelity_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtNumFidelity.LostFocus
        Try
            ' Parse throws on text that is not a number or is out of Integer range, and the empty
            ' catch ignores it. A value of 0 or below is also ignored. Either way, the Finally
            ' block writes the last valid count back, so typing "abc" or "0" restores the old
            ' number and "5" sets 5.
            Dim numeroEtichette As Integer = Integer.Parse(_txtNumFidelity.Text)
            If numeroEtichette > 0 Then
                _etichetteDaStampare = numeroEtichette
            End If
        Catch ex As Exception

        Finally
            _txtNumFidelity.Text = _etichetteDaStampare.ToString
        End Try

    End Sub

    Private Sub _bnRicercaDalCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaDalCliente.Click
        Try
            ' The flag must be set before the dialog opens so the Cliente setter fills the "from"
            ' box.
            _dalClientePress = True
            Dim fRG As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.StampaFidelity, "")
            ' Modal call: this handler waits here until the search dialog closes.
            fRG.ShowDialog(Me)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnRicercaAlCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaAlCliente.Click
        Try
            ' False sends the selected customer to the "to" box.
            _dalClientePress = False
            Dim fRG As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.StampaFidelity, "")
            fRG.ShowDialog(Me)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsegui.Click
        Try

            Dim fRV As New ReportViewer(_Enumerazioni.Report.STAMPAFIDELITYCARDS)

            ' The selected index must match one of the six TipoFidelity values. With nothing
            ' selected, SelectedIndex is -1, and the message is shown unless an enum member equals
            ' -1.
            If _cmbTipoFidelity.SelectedIndex <> TipoFidelity.TUTTE And
                _cmbTipoFidelity.SelectedIndex <> TipoFidelity.SCALARE And
                _cmbTipoFidelity.SelectedIndex <> TipoFidelity.ROSSO And
                _cmbTipoFidelity.SelectedIndex <> TipoFidelity.PUNTI And
                _cmbTipoFidelity.SelectedIndex <> TipoFidelity.Giornaliera And
                _cmbTipoFidelity.SelectedIndex <> TipoFidelity.Multipla Then

                Call Msg.Info(_DG("00620502"), True) 'Inserire un tipo valido
                Exit Sub
            End If

            ' Both ends of the customer range are required. Or evaluates both comparisons, which
            ' is harmless here.
            If _txtDalCliente.Text = "" Or _txtAlCliente.Text = "" Then
                Call Msg.Info(_DG("00620504"), True) 'Inserire un intervallo di clienti da stampare
                Exit Sub
            End If

            fRV.stampaFidelityDalCliente = _txtDalCliente.Text
            fRV.stampaFidelityAlCliente = _txtAlCliente.Text
            fRV.stampaFidelityNumero = _etichetteDaStampare
            ' The card type is passed as the combo's index, so the order of the combo items must
            ' match the TipoFidelity values.
            fRV.stampaFidelityTipologia = _cmbTipoFidelity.SelectedIndex

            Cursor.Current = Cursors.WaitCursor

            ' The current directory is saved before the viewer is shown and restored right after.
            Dim _currentPath As String = IO.Directory.GetCurrentDirectory

            'PER VISUALIZZAZIONE A VIDEO
            fRV.Visible = True
            IO.Directory.SetCurrentDirectory(_currentPath)
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region 'EventHandler

#Region "Functions"

#Region "SmallFunctions"

#End Region 'SmallFunctions

#End Region 'Functions

End Class
