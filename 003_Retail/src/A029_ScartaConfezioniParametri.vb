' A dialog that sets two values, a stock level below which packages are discarded and the number
' of packages to discard, either from global defaults or from two numeric inputs. The constructor
' sizes and places the form, attaches it to an MDI parent when one is given, builds a rescaling
' helper, loads the captions and then fills the controls from its arguments. A checkbox switches
' the inputs between read-only and editable. Confirm copies either the defaults or the inputs into
' private fields exposed by two properties, then closes. Closing disposes the rescaler and runs a
' global cleanup.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class A029_ScartaConfezioniParametri
    ''' <summary>
    ''' Rescaling helper created in the constructor and disposed and set to Nothing in FormClosed.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM = "A029_ScartaConfezioniParametri"
    ''' <summary>
    ''' Prepended to each four-digit code passed to _DG, so "0003" is looked up as "00560003".
    ''' </summary>
    Private Const MSGPREFX = "0056"
    Private _contenitoreMDI As Form = Nothing  '-> override
    Private _chiamante As Object = Nothing  '-> override
    ''' <summary>
    ''' Both offsets are added to the title height and border width given to the rescaler, and are
    ''' zeroed when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0  '-> override
    Private _offsetMDIY As Decimal = 0  '-> override

    ''' <summary>
    ''' Both fields start from the constructor arguments, are overwritten only by Confirm and are
    ''' read and written through the public properties.
    ''' </summary>
    Private _livelloGiacenza As Double
    Private _nConf As Double
    Private _fCheckImpDefault As Boolean

    '***************************************************************************************************************************
    '***************************************************************************************************************************
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, ByVal livGiacenza As Double, _
                   ByVal numConf As Double)
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            '-----------Gestione Schermi------------------
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 474
                .Height = 162
                .Font = New Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)
                .Location = New Point(275, 288)
                ' This must run before the rescaler is built, because that line reads the offsets
                ' this branch may reset to zero.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The screen size passed is 1024x768, and the last two arguments repeat the Width and
            ' Height set above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 474, 162)

            '--------------------------------------------------

            CaricaImmagini()
            CaricaTesti()

            _livelloGiacenza = livGiacenza
            _nConf = numConf
            ' The box is ticked only when both values equal the defaults: if the level matches but
            ' the count differs, Or gives True and the box stays clear.
            If _livelloGiacenza <> _VG_scartaConfezioni_livelloGiacenzaPerScarto Or _nConf <> _VG_scartaConfezioni_confezioniDaScartare Then
                ' CheckedChanged, and so fChange, fires only when this differs from the box's
                ' current state; otherwise the inputs keep their enabled state as it was.
                _chkImpDefault.Checked = False
            Else
                _chkImpDefault.Checked = True
            End If
            ' NumericUpDown takes a Decimal, so the Double is converted, and a value outside the
            ' control's Minimum to Maximum range raises an exception that the Catch below reports,
            ' skipping the remaining lines.
            _nudLivelloGiacenza.Value = _livelloGiacenza
            _nudNumeroConfezioni.Value = _nConf
            ' With clean False, Clear skips clearing the inputs and only moves focus to the
            ' checkbox.
            Clear(_chkImpDefault, False)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


#Region "Subs"
    '********************************************************************************
    '   
    '********************************************************************************
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '   
    '********************************************************************************
    Private Sub CaricaTesti()
        ' Every caption comes from _DG with the prefix plus a code from 0001 to 0008, and the
        ' window title gets three leading spaces.
        Try
            With Me
                '-------Caricamento testi personalizzabile------
                .Text = "   " & _DG(MSGPREFX & "0001")
                '-------------------------------------------------
                ._chkImpDefault.Text = _DG(MSGPREFX & "0002")
                ._lblLivelloGiacenza.Text = _DG(MSGPREFX & "0003")
                ._nudLivelloGiacenza.Text = _DG(MSGPREFX & "0004")
                ._lblNumeroConf.Text = _DG(MSGPREFX & "0005")
                ._nudNumeroConfezioni.Text = _DG(MSGPREFX & "0006")
                ._bnConferma.Text = _DG(MSGPREFX & "0007")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0008")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '   
    '********************************************************************************
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '   
    '********************************************************************************
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The Try must be entered with the rescaler still set, since it is disposed here
            ' without a check.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result from Clean_GC becomes an exception so it is reported through the same
            ' Catch as other failures.
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.") '-> pulisce oggetti globali
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '   
    '********************************************************************************
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        '----------------------------------------------------------------------------
        Try

            ' Cancel closes without touching the fields, so the properties keep the values given
            ' to the constructor.
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '   Pulizia campi e assegnazione del focus
    '********************************************************************************
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' clean defaults to True, so callers that omit it clear the whole form's inputs before
        ' focus is set.
        If clean Then OLD_FUNCTION.ClearInput(Me)
        startObject.Focus()
    End Sub

    '********************************************************************************
    '	Livello di giacenza sotto il quale scartare le confezioni
    '********************************************************************************
    Public Property LivelloGiacenza() As Double
        Get
            Return _livelloGiacenza
        End Get
        Set(ByVal value As Double)
            ' value is a Double, a value type, so IsNothing is False for every value and the field
            ' is always assigned.
            If Not IsNothing(value) Then
                _livelloGiacenza = value
            End If
        End Set
    End Property

    '********************************************************************************
    '   
    '********************************************************************************
    Public Property nConfDaScartare() As Double
        Get
            Return _nConf
        End Get
        Set(ByVal value As Double)
            ' As with LivelloGiacenza, the check passes for every Double, so any value is stored.
            If Not IsNothing(value) Then
                _nConf = value
            End If
        End Set
    End Property

    '********************************************************************************
    '	Gestione del flusso di lavoro
    '********************************************************************************
    Private Sub fChange()
        Try
            ' While the defaults are ticked, the inputs stay visible but locked, so Confirm
            ' ignores whatever they show.
            If _chkImpDefault.Checked Then
                _nudLivelloGiacenza.Enabled = False
                _nudNumeroConfezioni.Enabled = False
            Else
                _nudLivelloGiacenza.Enabled = True
                _nudNumeroConfezioni.Enabled = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '	Carica impostazioni di default nei controlli
    '********************************************************************************
    Private Sub setImpostazioniDefault()
        Try
            ' Only the fields change here; the numeric inputs keep their displayed values.
            _livelloGiacenza = _VG_scartaConfezioni_livelloGiacenzaPerScarto
            _nConf = _VG_scartaConfezioni_confezioniDaScartare
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '	Listener per modifica impostazioni di default
    '********************************************************************************
    Private Sub _chkImpDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkImpDefault.CheckedChanged
        Try
            fChange()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '********************************************************************************
    '	Conferma dati e ripristino della form chiamante
    '********************************************************************************
    Private Sub _bnConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Try
            ' The tick state decides the source: defaults from the global settings, otherwise the
            ' two inputs.
            If _chkImpDefault.Checked Then
                'sono selezionate le impostazioni di default
                setImpostazioniDefault()
            Else
                'non sono selezionate le impostazioni di default
                If Not IsNothing(_nudLivelloGiacenza.Value) AndAlso IsNumeric(_nudLivelloGiacenza.Value) Then
                    ' The Decimal value of the control is widened to Double for the field.
                    _livelloGiacenza = _nudLivelloGiacenza.Value
                End If
                If Not IsNothing(_nudLivelloGiacenza.Value) AndAlso IsNumeric(_nudLivelloGiacenza.Value) Then
                    _nConf = _nudNumeroConfezioni.Value
                End If
            End If
            ' Closing raises FormClosed, which disposes the rescaler after the fields have been
            ' set.
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
