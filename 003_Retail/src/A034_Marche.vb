' Windows form that maintains brand records (MARCHE) through stored procedures: it inserts a new
' brand with a progressive id, renames a selected one and deletes one by code. The current mode is
' carried by the caption of _bnInserisce, which the click handler compares with _DG keys and
' resets after each outcome. The search button opens Z010_RicercaGeneralizzata for "MARCHE". The
' write-only Marca property fills the fields and keeps the structure whose Codice the delete
' sends. Each database action opens the shared _conn and ends with KillConn in a Finally, and text
' left in the fields triggers confirmations on cancel and on closing.
Imports System.Data.SqlClient
Imports Retail.Constants

Public Class A034_Marche


#Region "Members and properties"

    ''' <summary>
    ''' Rescaler built in the constructor with the 434x197 design size; disposed and released in
    ''' FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A034_Marche"
    Private Const MSGPREFX As String = "0042" ' reserved 0042xxxx (questo reparto 20.000 codici numerici) 

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Added to the rescaler's title height and border width; reset to Nothing, which is 0 for
    ''' Decimal, when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Last brand passed to the Marca property; the delete sends its Codice, not the content of the
    ''' code text box.
    ''' </summary>
    Private _mcMarca As _Strutture.Marca

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    Private _iCount As Integer

#End Region


    ''' <summary>
    ''' Sizes and positions the form before building the rescaler, because RidimensionamentoForm
    ''' receives the same 434x197 design size against a 1024x768 reference; captions are loaded
    ''' afterwards. Any failure is reported through Msg.Err and construction still completes.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' dimensione vecchio box (form dummy)
                .Width = 434
                .Height = 197
                ' font
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                ' posizione
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(295, 270)
                End If
                ' genitore
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets become 0, so the rescaler gets the plain
                    ' title height and border width.
                    ._offsetMDIX = Nothing
                    ._offsetMDIY = Nothing
                End If
            End With
            ' Example: with offsetMDIY 20 the title height passed is _VG_SCALING_titoloHeightFTW +
            ' 20; with no container it is the plain value.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024D, 768D, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 434, 197)
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = 144 Then

            End If

            _ds = New DataSet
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
                ' Captions use message keys in the 0042 range reserved by MSGPREFX.
                .Text = "   " & _DG("00420001")
                ._lblCodice.Text = _DG("00420002")
                ._lblDenominazione.Text = _DG("00420003")
                ._bnInserisce.Text = _DG("00420004")
                ._bnElimina.Text = _DG("00420005")
                ._bnRicerca.Text = _DG("00420006")
                ._bnAnnulla.Text = _DG("00420007")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while _bnInserisce shows the caption for key 00420520 and some
    ''' field holds text; answering no sets e.Cancel and keeps the form open.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Me._bnInserisce.Text = _DG("00420520") And CheckSomeTextIsNotEmpty() Then
                If Not Msg.Question(_DG("88880516") & vbCrLf & _DG("88880517"), True) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The rescaler is released first; a False result from F_Application.Clean_GC is turned
            ' into an exception so it reaches the same error report.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' With any field filled, asks before clearing all inputs and resetting both captions. With
    ''' everything empty it just closes the form, and Me_Closing then asks nothing.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Msg.Question(_DG("88880514") & vbCrLf & _DG("88880515"), True) Then
                    Clear(_txtDenominazione)
                    ' bottoni
                    _bnInserisce.Text = _DG("00420512")
                    _bnAnnulla.Text = _DG("00420513")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every input of the form through ClearInput unless clean is False, then moves focus to
    ''' startObject; callers pass False when they only want to focus a field.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then ClearInput(Me)
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True at the first TextBox or ComboBox that holds text. Types are matched by their
    ''' full type name, so derived controls are not counted. Inside a GroupBox only its direct
    ''' children are checked; for any other top-level control the form's top-level list is scanned.
    ''' Returns False when nothing is filled, for example on a form holding only empty boxes and
    ''' labels.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctl As Control In Me.Controls
                If ctl.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each gctl As Control In ctl.Controls
                        If gctl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or _
                           gctl.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                            If gctl.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                Else
                    For Each gctl As Control In Me.Controls
                        If gctl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or _
                           gctl.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                            If gctl.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                End If
            Next ctl
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim comm As SqlCommand = pConn.CreateCommand
        Dim par As New SqlParameter
        Try
            comm.CommandText = "SP_SELECT_PROGID_MARCHE"
            comm.CommandType = CommandType.StoredProcedure
            par = AddParameter(comm, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
            comm.ExecuteNonQuery()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Throw
        End Try
        ' _iCount is set from the output parameter once the procedure has run.
        _iCount = CInt(par.Value)
        Return par.Value.ToString
    End Function

    ''' <summary>
    ''' Blocks the delete when the code box is empty: it shows the message, focuses the name field
    ''' without clearing it and returns True. Otherwise it falls through to the default False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            ' verifica stringa vuota 
            If _txtCodMarca.Text.Equals("") Then
                Msg.Info(_DG("00420501") & vbCrLf & _DG("00420502"), True)
                Clear(_txtDenominazione, False)
                Return True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Only _txtDenominazione is required: it is the sole name handled in the Select, and only
    ''' top-level TextBox and ComboBox controls are examined. On an empty name it informs the user,
    ''' focuses the field without clearing it and returns True, so no SQL runs.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each ctl As Control In Me.Controls
                If ctl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or _
                   ctl.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                    If ctl.Text = "" Then
                        Dim nomeControllo As String = ctl.Name
                        Select Case nomeControllo
                            Case "_txtDenominazione"
                                Msg.Info(_DG("00420504") & _DG("00420505"), True)
                                Clear(ctl, False)
                                Return True
                        End Select
                    End If
                End If
            Next ctl
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' The action depends on the current caption of _bnInserisce: the caption for key 00420506
    ''' inserts and the one for 00420510 updates. Any other caption only opens and closes the
    ''' connection.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim comm As SqlCommand = Nothing
        If Not CheckIsEmpty() Then
            Try
                ' The field connection is created once and then reused; its connection string is
                ' reassigned before each Open, and KillConn in Finally ends every attempt.
                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = CNS
                _conn.Open()
                comm = _conn.CreateCommand
                With comm
                    If _bnInserisce.Text = _DG("00420506") Then
                        .CommandText = "SP_INSERT_MARCHE"
                        .CommandType = CommandType.StoredProcedure
                        ' Root and company codes are uppercased and sent as 3-character NChar
                        ' values.
                        AddParameter(comm, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(comm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' GetProgIdForCode runs here, while the parameters are being built, on the
                        ' same open connection; it also fills _iCount for the counter step.
                        AddParameter(comm, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                        AddParameter(comm, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.VarChar)
                        ' The counter is written only when the insert affected at least one row.
                        ' Clearing the parameters lets the same stored-procedure command be reused
                        ' with its CommandType unchanged.
                        If .ExecuteNonQuery() > 0 Then
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATOREMARCHE"
                            AddParameter(comm, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int)
                            .ExecuteNonQuery()
                            ' pulisci
                            Clear(_txtDenominazione)
                            ' bottoni
                            _bnInserisce.Text = _DG("00420507")
                            _bnAnnulla.Text = _DG("00420508")
                        Else
                            Msg.Err(_DG("88880503") & " MARCHE", True)
                        End If
                    ElseIf _bnInserisce.Text = _DG("00420510") Then
                        .CommandText = "SP_UPDATE_MARCHE"
                        .CommandType = CommandType.StoredProcedure
                        ' The update is keyed on the code shown in the text box, not on _mcMarca.
                        AddParameter(comm, "@code", ParameterDirection.Input, Me._txtCodMarca.Text, SqlDbType.NChar)
                        AddParameter(comm, "@denominazione", ParameterDirection.Input, Me._txtDenominazione.Text, SqlDbType.VarChar)
                        If .ExecuteNonQuery() > 0 Then
                            ' pulisci
                            Clear(_txtDenominazione)
                            ' bottoni
                            _bnInserisce.Text = _DG("00420521")
                            _bnAnnulla.Text = _DG("00420511")
                        Else
                            Msg.Err(_DG("88880504") & " MARCHE", True)
                        End If
                    End If
                End With
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                KillConn(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Write-only entry for a chosen brand. It stores the brand for the delete, shows its code, and
    ''' shows its name or empties the field when the name is Nothing. It then switches both buttons
    ''' to the captions for keys 00420514 and 00420515, which the insert handler later compares.
    ''' </summary>
    Public WriteOnly Property Marca() As _Strutture.Marca
        Set(ByVal value As _Strutture.Marca)
            Try
                _mcMarca = value
                'CODICE
                WriteTextValue(Me._txtCodMarca, value.Codice)
                'DENOMINAZIONE
                If Not (IsNothing(value.Denominazione)) Then
                    WriteTextValue(Me._txtDenominazione, value.Denominazione)
                Else
                    Me._txtDenominazione.Text = ""
                End If
                ' BOTTONI
                _bnInserisce.Text = _DG("00420514")
                _bnAnnulla.Text = _DG("00420515")
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            End Try
        End Set
    End Property

    Private Sub _bnRicercaMarca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' The search dialog receives this form as caller, the MARCHE table name and
            ' ValueCallerToReturned.Marca, and runs modally over this form.
            Dim cntrl As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "MARCHE", _Enumerazioni.ValueCallerToReturned.Marca, _Enumerazioni.ModalityQuery.General, "")
            cntrl.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim comm As SqlCommand = Nothing
        If Not CheckIsEmptyForDelete() Then
            Try
                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = CNS
                _conn.Open()
                comm = _conn.CreateCommand
                Dim par As New SqlParameter
                With comm
                    .CommandText = "SP_DELETE_MARCHE"
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(comm, "@code", ParameterDirection.Input, Me._mcMarca.Codice, SqlDbType.NChar)
                    par = AddParameter(comm, "@esito", ParameterDirection.Output, 0, SqlDbType.Int)
                    .ExecuteNonQuery()
                End With
                ' The output holds its value only after ExecuteNonQuery. Result 0 clears the form
                ' and resets the captions, while 1 and 2 leave the fields untouched so the user
                ' still sees the brand.
                Select Case par.Value
                    Case 0 ' marca cancellata con successo
                        Clear(_txtDenominazione)
                        _bnInserisce.Text = _DG("00420516")
                        _bnAnnulla.Text = _DG("00420517")
                    Case 1 ' codice presente in sottofamiglia oppure in newcodicibarre
                        Msg.Err(_DG("00420518"), True)
                    Case 2 ' marca non cancellata / errore
                        Msg.Err(_DG("00420519"), True)
                    Case Else ' error store procedure
                        Msg.Err(_DG("88880505"), True)
                End Select
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Finally
                KillConn(_conn)
            End Try
        End If
    End Sub

End Class
