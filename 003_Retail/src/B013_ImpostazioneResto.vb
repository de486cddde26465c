''' <summary>
''' A Windows Forms dialog that takes the cash a customer hands over, shows the amount due, and
''' works out the change when it closes. The constructor sizes and places the form, sets up
''' rescaling and links the keypad to the cash box. The caller must also set Importo. Denomination
''' buttons and the keypad build up the cash text through the Contante property. On Closing, cash
''' that covers Importo puts the formatted change into the caller's text box. A shortfall cancels
''' the close instead. FormClosed then releases the rescaler.
''' </summary>
Public Class B013_ImpostazioneResto
    Inherits System.Windows.Forms.Form

#Region "Variabili a livello di classe"

    ''' <summary>
    ''' Rescaling helper built in the constructor from the 1024x768 reference size and released in
    ''' Me_FormClosed.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "B013_ImpostazioneResto"
    Private Const MSGPREFX As String = "0901"

    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Form = Nothing
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Caller's text box that receives the change on Closing and is then made visible;
    ''' _pcbRestoRifSco is shown alongside it.
    ''' </summary>
    Private _txtRestoRifSco As TextBox
    Private _pcbRestoRifSco As PictureBox

    ' _importoDovuto va inizializzato all'importo dovuto dal cliente.
    Dim _importoDovuto As Decimal
    Dim _txtRestoRifClient As TextBox
    '------------------------------------------

#End Region

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, _
                       ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByRef txtRestoRifSco As TextBox, _
                    ByRef pcbRestoRifSco As PictureBox)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'Posizionamento Finestra
            Dim altezzaForm As Integer = 0
            Dim larghezzaForm As Integer = 0
            Dim locazioneX As Integer = 0
            Dim locazioneY As Integer = 0

            larghezzaForm = 605
            altezzaForm = 474

            ' The form is centred on a 1024x768 screen: (1024-605)/2 = 209.5 rounds to 210 on
            ' Integer assignment, and (768-474)/2 = 147.
            locazioneX = (1024 - larghezzaForm) / 2
            locazioneY = (768 - altezzaForm) / 2

            With Me
                .Width = larghezzaForm
                .Height = altezzaForm

                'RIPRISTINO CARATTERISTICHE NP
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                'RIPRISTINO CARATTERISTICHE NP

                If Not IsNothing(_contenitoreMDI) Then
                    ' Inside an MDI container the form sits at the container's origin; the centred
                    ' location is used only for a standalone window.
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(locazioneX, locazioneY)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets are zeroed, so the title and border values
                    ' passed to the rescaler get no MDI shift.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' RIDIMENSIONAMENTO
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                            1024, _
                            768, _
                            _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                            _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, larghezzaForm, altezzaForm)
            ' RIDIMENSIONAMENTO

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            _txtRestoRifSco = txtRestoRifSco
            _pcbRestoRifSco = pcbRestoRifSco

            ' The keypad control writes its input into the cash box, so the keypad and the
            ' denomination buttons edit the same text.
            _pulsantiera.Valore = _txtContante
            ' At this point _importoDovuto still holds its default zero, so the real amount
            ' appears only once the caller sets Importo.
            _txtImporto.Text = _importoDovuto.ToString()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing from the keypad's OK key goes through Me_Closing, so the change check runs before
    ''' the window actually closes.
    ''' </summary>
    Private Sub _btnChiudi_Click() Handles _pulsantiera.tastoOkPressed
        Try

            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    Private Sub Me_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' With no cash entered, no change is computed, but the caller's boxes are still made
            ' visible below. Example: cash 50,00 and Importo 37.40 give 12.60, written with the
            ' current culture's separator.
            If Not Contante.Equals("") Then
                If Decimal.Parse(Contante) - Importo >= 0 Then
                    _txtRestoRifSco.Text = Format((Decimal.Parse(Contante) - Importo), "0.00")
                Else
                    Msg.Info(_DG("88880601"), True)
                    ' Cancelling keeps the dialog open for more cash, and Exit Sub leaves the
                    ' caller's boxes unchanged and hidden.
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' The picture box may be Nothing and is checked; the text box is used without a check.
            If Not IsNothing(_pcbRestoRifSco) Then
                _pcbRestoRifSco.Visible = True
            End If
            Me._txtRestoRifSco.Visible = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            ' Releases the rescaler created in the constructor; the field is cleared so the
            ' reference is not kept.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result is turned into an exception so it is reported through the same catch
            ' as other errors.
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Property Contante() As String
        Get
            Return _txtContante.Text
        End Get

        Set(ByVal value As String)
            Try
                ' Numeric input is normalised through stdFRM; anything else, such as an empty
                ' string used to clear the box, is stored as given.
                If IsNumeric(value) Then
                    _txtContante.Text = stdFRM(CDec(value))
                Else
                    _txtContante.Text = value
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    Private Sub _txtContante_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtContante.TextChanged
        Try

            ' Caps the decimals at two after a comma. For "12,345" the length is 6 and the comma
            ' index is 2, and 6-2 = 4 > 3, so the last character is dropped. Setting Text fires
            ' this handler again; for "12,34" 5-2 = 3, so the recursion stops.
            If Me._txtContante.Text.IndexOf(",") > -1 Then
                If Me._txtContante.Text.Length - Me._txtContante.Text.IndexOf(",") > 3 Then
                    Me._txtContante.Text = GestioneStringhe.RimuoviUltimoCarattere(Me._txtContante.Text)
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Property Importo() As Decimal
        Get
            Return _importoDovuto
        End Get

        Set(ByVal value As Decimal)
            Try
                ' Setting the amount also refreshes _txtImporto, so the caller needs only this
                ' property to show and check the amount due.
                _importoDovuto = value
                If Not IsNothing(_importoDovuto) Then
                    _txtImporto.Text = stdFRM(_importoDovuto)
                Else
                    _txtImporto.Text = ""
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Stores the caller's text box reference in _txtRestoRifClient; no copy of the box is made.
    ''' </summary>
    Public Sub textBoxRifResto(ByRef textBoxRifResto As TextBox)
        Try
            _txtRestoRifClient = textBoxRifResto
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnADD_GENERAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _btnADD_500E.Click, _btnADD_200E.Click, _btnADD_100E.Click, _btnADD_50E.Click, _btnADD_20E.Click, _btnADD_10E.Click, _
            _btnADD_5E.Click, _btnADD_2E.Click, _btnADD_1E.Click, _
            _btnADD_50C.Click, _btnADD_20C.Click, _btnADD_10C.Click, _
                _btnADD_5C.Click, _btnADD_2C.Click, _btnADD_1C.Click

        Try
            Dim importoTasto As Decimal = 0

            ' Maps the button by its control name to a value in euros; a sender whose name is not
            ' listed adds 0.
            Select Case CType(sender, Control).Name
                Case "_btnADD_500E"
                    importoTasto = 500
                Case "_btnADD_200E"
                    importoTasto = 200
                Case "_btnADD_100E"
                    importoTasto = 100
                Case "_btnADD_50E"
                    importoTasto = 50
                Case "_btnADD_20E"
                    importoTasto = 20
                Case "_btnADD_10E"
                    importoTasto = 10
                Case "_btnADD_5E"
                    importoTasto = 5
                Case "_btnADD_2E"
                    importoTasto = 2
                Case "_btnADD_1E"
                    importoTasto = 1
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Case "_btnADD_50C"
                    importoTasto = 0.5
                Case "_btnADD_20C"
                    importoTasto = 0.2
                Case "_btnADD_10C"
                    importoTasto = 0.1
                Case "_btnADD_5C"
                    importoTasto = 0.05
                Case "_btnADD_2C"
                    importoTasto = 0.02
                Case "_btnADD_1C"
                    importoTasto = 0.01
            End Select

            ' Numeric cash is increased by the denomination and reformatted through the Contante
            ' setter, e.g. "10,00" plus 0.5 becomes 10.5. Empty cash starts at the denomination.
            ' Non-numeric text is left as it is.
            If IsNumeric(Contante) Then
                Contante = Decimal.Parse(Contante) + importoTasto
            Else
                If Contante = "" Then
                    Contante = importoTasto
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
