' Maintains payment-type records in a small form that can open as an MDI child. The insert
' button's caption also acts as the mode switch, so one click inserts a new record or updates the
' loaded one, depending on which translated text the caption shows. A record enters the form only
' through the TipologiePagamenti setter, which fills the fields and keeps the structure whose code
' the delete button later uses. An insert first asks a stored procedure for the next progressive
' id and keeps it in _iCount, then writes the record and a counter row with that value.
Imports System.Data.SqlClient

Public Class A061_Pagamenti

#Region "Declarations"

    ''' <summary>
    ''' variabile utilizzata per il ridimensionamento del form
    ''' </summary>
    ''' <remarks></remarks>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing


    ''' <summary>
    ''' Nome finestra
    ''' </summary>
    ''' <remarks></remarks>
    Const NOMEFORM As String = "A061_Pagamenti"

    ''' <summary>
    ''' prefisso per la lettura degli errori: vedi tabella MESSAGGI
    ''' </summary>
    ''' <remarks></remarks>
    Const MSGPREFX As String = "0068"

    ''' <summary>
    ''' contenitore MDI
    ''' </summary>
    ''' <remarks></remarks>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' chiamante
    ''' </summary>
    ''' <remarks></remarks>
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' X offset della maschera MDI (lo spazio in pixel occupato a sinistra dal menu, messo come parametro in ingresso)
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIX As Decimal = 0.0
    ''' <summary>
    ''' Y offset della maschera MDI (lo spazio in pixel occupato in alto, messo come parametro in ingresso)
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIY As Decimal = 0.0

    ''' <summary>
    ''' Last record passed in through TipologiePagamenti; btnElimina_Click deletes by its codice,
    ''' not by the text currently in _txtCodice.
    ''' </summary>
    Private _pagamenti As _Strutture.TipologiePagamenti

    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Shared by insert and delete: created on first use, given its connection string and opened on
    ''' every click, and handed to KillConn in each Finally block, also after failed attempts.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' Progressive id from the last GetProgIdForCode call; the insert branch reads it right after
    ''' the record insert to write the counter row.
    ''' </summary>
    Private _iCount As Integer
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The offsets are the pixels the MDI container takes on the left and at the top; they are kept
    ''' only when a container is given.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                'definizione grandezza form (attualmente fissa in quanto non sono previsti ridimensionamenti)
                .Width = 531
                ' Same size as the base size given to RidimensionamentoForm below (531 by 194), so
                ' the rescaler starts from the size the form really has.
                .Height = 194

                'definizione grandezza e posizione del FORM in relazione al FORM contenitore (MDI)
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(0, 0)

                'apertura del FORM nel pannello del FORM contenitore
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the form opens on its own, so the menu offsets are
                    ' zeroed and the rescaler adds nothing for them; for example, an offsetMDIX of
                    ' 200 with no container becomes 0.
                    ._offsetMDIX = 0.0
                    ._offsetMDIY = 0.0
                End If

            End With

            'richiamo funzione che gestisce il ridimensionamento del form
            With Me
                ' The reference resolution is 1024x768; the MDI offsets are added to the title
                ' height and border width so the rescaled layout is moved past the container's
                ' menu.
                ._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + ._offsetMDIY, _
                                                             _VG_SCALING_bordoWidthFTW + ._offsetMDIX, _VG_SCALING_bordoHeightFTW, _
                                                             _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
                                                             531, 194)
            End With

            ' Runs after InitializeComponent so that the labels and buttons exist when their
            ' captions are set.
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If
            _ds = New DataSet
        Catch ex As Exception
            msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' carica le immagini nei controlli
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' carica i testi nella lingua corrente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                ' Message keys are the form prefix plus a four-digit suffix, for example "0068" +
                ' "0001" gives "00680001"; the title is padded with three leading spaces.
                .Text = "   " + _DG(MSGPREFX + "0001")
                ._lblCodice.Text = _DG(MSGPREFX + "0002")
                ._lblDenominazione.Text = _DG(MSGPREFX + "0003")
                ._bnInserisce.Text = _DG(MSGPREFX + "0004")
                ._bnElimina.Text = _DG(MSGPREFX + "0005")
                ._bnAnnulla.Text = _DG(MSGPREFX + "0006")
                ._bnRicerca.Text = _DG(MSGPREFX + "0007")
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' evento che scatta quando il FORM sta per chiudversi (prima di pulire lo stato della memoria)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Closing asks for confirmation only when the insert button shows the text for key
            ' 00680514 and some field holds text; answering no cancels the close and keeps the
            ' form open.
            If Me._bnInserisce.Text = _DG(MSGPREFX + "0514") And CheckSomeTextIsNotEmpty() = True Then
                If Msg.Question(_DG("8888" + "0516") + vbCrLf + _DG("8888" + "0517"), True, 0) = False Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' evento che scatta quando il FORM è da considerarsi formalmente CHIUSO
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Pulizia risorse classe
            With _CLSrescaleForm
                ' Released only here, after the form has closed; a False from Clean_GC becomes an
                ' exception so that it reaches the error message below.
                .Dispose()
            End With
            _CLSrescaleForm = Nothing

            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Cancel button: if any field is filled, it asks whether to discard. On yes the inputs are
    ''' cleared, focus goes to the name field and both captions are reset; on no nothing changes. If
    ''' every field is empty, the same button closes the form.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try
            If CheckSomeTextIsNotEmpty() = True Then
                If msg.Question(_DG("8888" + "0514") + vbCrLf + _DG("8888" + "0515"), True, 0) = True Then
                    Clear(Me._txtDenominazione)
                    Me._bnInserisce.Text = _DG("00680508")
                    Me._bnAnnulla.Text = _DG("00680509")
                    Exit Sub
                End If
            Else

                Me.Close()
            End If
        Catch ex As Exception
            msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Clears every input through ClearInput(Me) unless clean is False, then focuses startObject;
    ''' the Focus call is late-bound, so startObject must expose a Focus method.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean = True Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True at the first TextBox or ComboBox that holds text. Types are matched by their
    ''' exact full name, so derived controls are not counted. Group boxes are searched one level
    ''' down, and any other top-level control starts a scan of all top-level controls. After an
    ''' exception the message is shown and the function returns False, its default value.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            Dim C As Control

            For Each C In Me.Controls
                If C.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each Component As Control In C.Controls
                        If Component.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or Component.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Component.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next Component
                    Continue For
                End If


                For Each Component As Control In Me.Controls
                    If Component.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or Component.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                        If Component.Text <> "" Then
                            Return True
                        End If
                    End If
                Next Component

            Next C

            Return False
        Catch ex As Exception
            msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    Private Function GetProgIdForCode(ByVal pConn As SqlClient.SqlConnection) As String
        Dim _cmd As SqlClient.SqlCommand = pConn.CreateCommand
        'populate out parameters using command
        Dim _parFederalTax As New SqlClient.SqlParameter
        Try

            With _cmd

                .CommandText = "SP_SELECT_PROGID_TIPOLOGIEPAGAMENTI"
                .CommandType = System.Data.CommandType.StoredProcedure

                _parFederalTax = AddParameter(_cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)

                'execute sp
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Rethrown so that btnInsert_Click jumps to its own Catch before the insert runs
            ' without an id.
            Throw
        End Try
        ' Read outside the Try. A failed procedure call is raised again after the error message,
        ' so these lines run only when the call succeeded.
        Me._iCount = _parFederalTax.Value
        Return _parFederalTax.Value.ToString

    End Function

    ''' <summary>
    ''' A delete needs a code in _txtCodice. When it is empty, the user is told, focus moves to the
    ''' name field without clearing anything, and True blocks the delete. Otherwise, and after an
    ''' exception, the function ends without a Return and yields False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If Me._txtCodice.Text.Equals("") Then
                msg.Info(_DG("00680501") + vbCrLf + _DG("00680502"), True, 0)
                Clear(Me._txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Function

    ''' <summary>
    ''' Only direct children of the form are examined, and only an empty _txtDenominazione stops the
    ''' save; other empty fields pass. After an exception it returns False, so the save then goes
    ''' ahead.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            Dim C As Control

            For Each C In Me.Controls
                If C.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or C.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    If C.Text = "" Then
                        Select Case C.Name
                            Case "_txtDenominazione"
                                msg.Info(_DG("88880557"), True, 0)
                                Clear(C, False)
                                Return True
                        End Select
                    End If
                End If
            Next C

            Return False
        Catch ex As Exception
            msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Save button: the mode comes from comparing its caption with translated texts, key 00680504
    ''' for insert and 00680505 for update. With any other caption the command is created but
    ''' nothing is executed.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim _cmd As SqlClient.SqlCommand = Nothing

        If CheckIsEmpty() = False Then

            Try

                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If

                ' ConnectionString can only be set while the connection is closed, so _conn must
                ' be closed when a click starts.
                _conn.ConnectionString = CNS(0)
                _conn.Open()

                _cmd = _conn.CreateCommand

                With _cmd
                    If Me._bnInserisce.Text = _DG("00680504") Then
                        .CommandText = "SP_INSERT_TIPOLOGIEPAGAMENTI"
                        .CommandType = System.Data.CommandType.StoredProcedure
                        AddParameter(_cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(_cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' The @progid argument is evaluated here, which calls GetProgIdForCode on
                        ' the same open connection and sets _iCount before the counter procedure
                        ' needs it; the int comes back as text and is sent as NChar(8).
                        AddParameter(_cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(Me._conn), SqlDbType.NChar, 8)
                        AddParameter(_cmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text.Trim, SqlDbType.VarChar, 0)
                        AddParameter(_cmd, "@visibile", ParameterDirection.Input, Me._chkVisibile.Checked, SqlDbType.Bit, 0)

                        ' Success means exactly one affected row. A procedure that reports no
                        ' count (-1) or several rows takes the error branch and writes no counter
                        ' row.
                        If .ExecuteNonQuery = 1 Then
                            ' The command is reused for the counter procedure: its parameters are
                            ' dropped, but CommandType stays StoredProcedure.
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATORETIPOLOGIEPAGAMENTI"
                            AddParameter(_cmd, "@count", ParameterDirection.Input, Me._iCount, SqlDbType.Int, 4)
                            .ExecuteNonQuery()
                            Clear(Me._txtDenominazione)
                        Else
                            msg.Err(_DG("8888" + "0503") + " PAGAMENTI", True, 0)
                        End If

                    ElseIf Me._bnInserisce.Text = _DG("00680505") Then

                        .CommandText = "SP_UPDATE_TIPOLOGIEPAGAMENTI"
                        .CommandType = System.Data.CommandType.StoredProcedure

                        ' The update uses the code shown in _txtCodice as its key, not the stored
                        ' _pagamenti.
                        AddParameter(_cmd, "@code", ParameterDirection.Input, Me._txtCodice.Text, SqlDbType.NChar, 0)
                        AddParameter(_cmd, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text.Trim, SqlDbType.VarChar, 0)
                        AddParameter(_cmd, "@visibile", ParameterDirection.Input, Me._chkVisibile.Checked, SqlDbType.Bit, 0)

                        If .ExecuteNonQuery = 1 Then
                            Clear(Me._txtDenominazione)
                            ' After a successful update the captions come from keys 00680506 and
                            ' 00680507; a failed update leaves the fields and captions as they
                            ' are, so the user can try again.
                            Me._bnInserisce.Text = _DG("00680506")
                            Me._bnAnnulla.Text = _DG("00680507")
                        Else
                            msg.Err(_DG("8888" + "0504") + " PAGAMENTI", True, 0)
                        End If
                    End If

                End With

            Catch ex As Exception
                msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Finally
                ' Runs after success, after failure and after the rethrow from GetProgIdForCode.
                KillConn(_conn)
            End Try
        End If
    End Sub

    Private Sub btnRicercaPagamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try

            ' The search dialog receives this form as its caller and the payment-types selector;
            ' this handler reads nothing back from it after it closes.
            Dim frmRicerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "PAGAMENTI", _Enumerazioni.ValueCallerToReturned.TipologiePagamenti, _Enumerazioni.ModalityQuery.General, "")

            frmRicerca.ShowDialog(Me)
            ' Disposed right after ShowDialog returns, because a form shown modally is not
            ' disposed when it closes.
            frmRicerca.Dispose()

        Catch ex As Exception
            msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Write-only entry point for loading a record: it keeps the structure for the delete, fills
    ''' code, name and the visible flag, and switches the captions to keys 00680510 and 00680511.
    ''' </summary>
    Public WriteOnly Property TipologiePagamenti() As _Strutture.TipologiePagamenti
        Set(ByVal value As _Strutture.TipologiePagamenti)
            Try
                Me._pagamenti = value

                WriteTextValue(Me._txtCodice, value.codice)
                WriteTextValue(Me._txtDenominazione, value.denominazione)
                ' CBool turns visibleOnSell into the check state; a value that cannot be converted
                ' raises an error, which is shown and skips the caption changes below.
                Me._chkVisibile.Checked = CBool(value.visibleOnSell)

                Me._bnInserisce.Text = _DG(MSGPREFX + "0510")
                Me._bnAnnulla.Text = _DG(MSGPREFX + "0511")

            Catch ex As Exception
                msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim _cmd As SqlClient.SqlCommand = Nothing

        If CheckIsEmptyForDelete() = False Then

            Try

                If IsNothing(_conn) Then
                    _conn = New SqlClient.SqlConnection
                End If

                _conn.ConnectionString = CNS(0)
                _conn.Open()

                _cmd = _conn.CreateCommand

                With _cmd
                    .CommandText = "SP_DELETE_TIPOLOGIEPAGAMENTI"
                    .CommandType = System.Data.CommandType.StoredProcedure

                    ' Deletes by the code of the last loaded structure, while the empty check only
                    ' looked at _txtCodice.
                    AddParameter(_cmd, "@code", ParameterDirection.Input, Me._pagamenti.codice, SqlDbType.NChar, 0)

                    ' The form is cleared and the captions reset whenever this call returns
                    ' without an exception, whatever the affected-row count.
                    .ExecuteNonQuery()

                    Clear(Me._txtDenominazione)
                    Me._bnInserisce.Text = _DG("00680512")
                    Me._bnAnnulla.Text = _DG("00680513")

                End With

            Catch ex As Exception
                msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Finally
                KillConn(_conn)
            End Try
        End If
    End Sub
#End Region

End Class
