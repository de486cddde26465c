' A small dialog that shows a package code with its quantity and lets the user change the
' quantity. The constructor stores the passed code, quantity and temporary flag, sets up scaling
' and localized texts, and fills the two text boxes. On update it opens a connection and compares
' the typed quantity with the stored one. After confirmation it calls one of two stored
' procedures, chosen by the temporary flag. When rows are affected it refreshes the calling
' A038_Giacenze form and closes, and the connection is always passed to KillConn in a Finally
' block.
Imports System.Data.SqlClient

Public Class A028_ConfezioniQuantita

    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A028_ConfezioniQuantita"
    ''' <summary>
    ''' The text keys read in CaricaTesti all begin with this prefix.
    ''' </summary>
    Const MSGPREFX As String = "0018" 'prefisso dei messaggi di inserimento
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so both offsets start at zero until the constructor
    ''' sets them.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    Private _conn As SqlClient.SqlConnection
    Private _codConfezione As String
    Private _qtaConfezione As Double
    Private _isConfTemp As Boolean

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal code As String, ByVal qta As Double, ByVal isConfTemp As Boolean)

        ' Chiamata richiesta da Progettazione Windows Form.
        Try


        InitializeComponent()


            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            '------------
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me

                .Width = 286
                .Height = 203
                .Font = New System.Drawing.Font(.Font.FontFamily, Decimal.ToSingle(CType(8.25, Decimal)), .Font.Style)
                .Location = New System.Drawing.Point(369, 267)
                ' Outside an MDI container the offsets are forced to 0, so the rescaler built
                ' below adds nothing to the title height or border width.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0 'se non sono in MDI
                    ._offsetMDIY = 0
                End If

            End With

            ' The rescaler takes 1024x768 as the reference screen and 286x203 as the design size,
            ' the same size set above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 286, 203)

            CaricaImmagini()
            CaricaTesti()


            If _VG_errMode = 144 Then
            End If

            ' _qtaConfezione keeps the original quantity: the update handler compares the typed
            ' value against it and writes it back when the user declines.
            _codConfezione = code
            _qtaConfezione = qta
            _isConfTemp = isConfTemp
            WriteTextValue(_txtCodConfezione, _codConfezione)
            WriteTextValue(_txtQtaConfezione, _qtaConfezione)

        Catch EX As Exception
            ' Exceptions are reported and not rethrown, so the form is still created even if a
            ' step above failed.
            Msg.Err(TraceErr(EX, _VG_errRoot, , , _VG_errMode), True)
        End Try
        '------------
    End Sub

    ''' <summary> carica le immagini </summary>
    Private Sub CaricaImmagini()
        Try

            '-----Bottoni Form------
            With Me

            End With




        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary> carica i testi </summary>
    Private Sub CaricaTesti()
        Try

            With Me

                .Text = "   " & _DG("00180001")

                ._lblCodice.Text = _DG("00180002")
                ._lblQtaConfezione.Text = _DG("00180003")

                ._bnAggiorna.Text = _DG("00180004")
                ._bnAnnulla.Text = _DG("00180005")

            End With


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' The rescaler is disposed and cleared here, so this form instance is not meant to be
            ' shown again after closing.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAggiorna_Click(sender As System.Object, e As System.EventArgs) Handles _bnAggiorna.Click
        Dim command As SqlClient.SqlCommand = Nothing
        Try
            Try
                ' One connection object is reused across clicks; each click resets its connection
                ' string and opens it again.
                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If
                _conn.ConnectionString = CNS()
                _conn.Open()

                ' Double.Parse uses the current culture, and non-numeric text throws into the
                ' catch below. If the value is unchanged (stored 12, typed 12), nothing runs and
                ' the dialog stays open.
                If Not _qtaConfezione = Double.Parse(_txtQtaConfezione.Text) Then

                    If Msg.Question(_DG("88880545") & vbCrLf & _DG("88880546")) Then
                        command = _conn.CreateCommand
                        With command
                            ' Temporary packages use their own procedure, and only the
                            ' non-temporary one also receives the company key and operator code.
                            If _isConfTemp Then
                                .CommandText = "SP_UPDATE_QUANTITA_CONFEZIONITEMPORANEE"
                            Else
                                .CommandText = "SP_UPDATE_QUANTITACONFEZIONI"
                            End If
                            .CommandType = CommandType.StoredProcedure
                            AddParameter(command, "@codeconfezione", ParameterDirection.Input, _codConfezione, SqlDbType.NChar, 16)
                            AddParameter(command, "@qta", ParameterDirection.Input, Double.Parse(_txtQtaConfezione.Text), SqlDbType.Float)
                            If Not _isConfTemp Then
                                AddParameter(command, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 3)
                                AddParameter(command, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                            End If

                            ' With zero affected rows the caller is not refreshed and the dialog
                            ' stays open, with no message shown.
                            If .ExecuteNonQuery > 0 Then
                                ' The caller must be an A038_Giacenze, otherwise DirectCast throws
                                ' and the catch below reports it after the update has already been
                                ' executed.
                                DirectCast(_chiamante, A038_Giacenze).FillGridConfezioni()
                                DirectCast(_chiamante, A038_Giacenze).FillTxtQtaInConf()
                                DirectCast(_chiamante, A038_Giacenze).UpdateQuantitaTotale()
                                Me.Close()

                            End If

                        End With
                    Else
                        ' Declining the confirmation puts the original quantity back into the text
                        ' box, converted from Double to text.
                        _txtQtaConfezione.Text = _qtaConfezione
                    End If

                End If

            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        Finally
            ' The Finally block runs on every path, including when Open or Parse throws and when
            ' no command was created.
            KillConn(_conn)
        End Try

    End Sub
End Class
