' Provides a dialog that duplicates one workstation's configuration onto another, or deletes a
' workstation's configuration, by calling stored procedures on the database. The constructor sizes
' the form, attaches it to an optional MDI container, sets up rescaling and loads localized
' captions. It then calls Clear, which reloads the workstation array from SP_SELECT_POSTAZIONI and
' fills all three combo boxes from it. The duplicate and delete handlers map the selected combo
' index back to that array to get the code, run their procedure on the shared connection, close it
' and call Clear again to reload.
#Region "Imports"
Imports System.ComponentModel
Imports System.Data.SqlClient
#End Region

Public Class A082_ImpostazioniTouch

#Region "Dichiarazioni"
    ''' <summary>
    ''' Rescaling helper created at the end of the constructor; FormClosed disposes it and sets it
    ''' to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A082_ImpostazioniTouch"
    Private Const MSGPREFX As String = "0035"

    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Added to the title-height and border-width arguments of the rescaler; both offsets are
    ''' forced to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Single connection reused by the load, duplicate and delete paths; each path resets the
    ''' connection string, opens it and closes it through GestioneDB.KillConn.
    ''' </summary>
    Private _conn As SqlConnection
#End Region

#Region "Console & Types"

    ''' <summary>
    ''' One row from SP_SELECT_POSTAZIONI: the code is what gets passed to the stored procedures,
    ''' and the description is the text shown in the combo boxes.
    ''' </summary>
    Public Structure Postazione
        Public codice As String
        Public descrizione As String
    End Structure

#End Region

#Region "Gestione Form"

    ''' <summary>
    ''' Comportamento all'inizializzazione del form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As Windows.Forms.Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 553
                .Height = 291
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25@), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)

                ' With no container the form is a plain top-level window, so the MDI offsets are
                ' cleared before the rescaler uses them.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' Receives a 1024x768 reference resolution and the 553x291 design size set above, plus
            ' the title and border sizes increased by the MDI offsets.
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768),
                _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, New Decimal(553), New Decimal(291))

            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = 144 Then
            End If
            ' clean defaults to True, so this loads the workstation list, fills the combos and
            ' then focuses the source combo.
            Clear(_cmbSorgente)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' Every caption key starts with the same four characters as MSGPREFX; the title is
                ' also padded with three leading spaces.
                .Text = "   " + Localizzazione._DG("00350001")
                ._grbElimina.Text = Localizzazione._DG("00350002")
                ._grbDuplica.Text = Localizzazione._DG("00350003")
                ._bnAnnulla.Text = Localizzazione._DG("00350004")
                ._bnDuplica.Text = Localizzazione._DG("00350005")
                ._lblDestinazione.Text = Localizzazione._DG("00350006")
                ._lblSorgente.Text = Localizzazione._DG("00350007")
                ._bnElimina.Text = Localizzazione._DG("00350008")
                ._lblDaEliminare.Text = Localizzazione._DG("00350009")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Controllo in chiusura form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rimozzione del form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'Pulizia oggetti allocati
            If Not F_Application.Clean_GC() Then
                ' Turns a failed cleanup into an exception so the catch below reports it the same
                ' way as any other error.
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Comportamento su pulsante annulla
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the inputs, reloads the workstation array and fills the combos only when clean is
    ''' True; the focus call on startObject runs either way.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            OLD_FUNCTION.ClearInput(Me)

            CaricaListaPostazioni()

            ' The three combos receive the descriptions in array order, so index i in any combo
            ' corresponds to listaPostazioni(i); the click handlers rely on this when they read
            ' .codice by SelectedIndex.
            For i As Integer = 0 To UBound(listaPostazioni) Step 1
                _cmbSorgente.Items.Add(listaPostazioni(i).descrizione)
                _cmbDestinazione.Items.Add(listaPostazioni(i).descrizione)
                _cmbDaEliminare.Items.Add(listaPostazioni(i).descrizione)
            Next

        End If

        startObject.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Filled by CaricaListaPostazioni and read by position in the duplicate and delete handlers.
    ''' </summary>
    Private listaPostazioni() As Postazione

    Private Sub CaricaListaPostazioni()
        Dim cmdCaricaListaPostazioni As SqlCommand = Nothing
        Dim dtrCaricaListaPostazioni As SqlDataReader

        ' Reset first so the growth helper starts from an empty array and rows from an earlier
        ' load are not kept.
        listaPostazioni = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            cmdCaricaListaPostazioni = _conn.CreateCommand
            With cmdCaricaListaPostazioni
                .CommandText = "SP_SELECT_POSTAZIONI"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmdCaricaListaPostazioni, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)

                dtrCaricaListaPostazioni = .ExecuteReader()

                ' For each row the array is grown by one element and the new last slot, at UBound,
                ' receives the code and the name.
                While dtrCaricaListaPostazioni.Read
                    aggiungiElementoMatricePostazioni(listaPostazioni)
                    listaPostazioni(UBound(listaPostazioni)).codice = CType(dtrCaricaListaPostazioni("CODICE"), String)
                    listaPostazioni(UBound(listaPostazioni)).descrizione = CType(dtrCaricaListaPostazioni("DENOMINAZIONE"), String)
                End While

                dtrCaricaListaPostazioni.Close()

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on success and on failure, so the connection is closed before the next handler
            ' tries to open it.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one element while keeping its contents; Nothing becomes a single element
    ''' (upper bound 0), and an array with upper bound 2 is redimensioned to upper bound 3, giving
    ''' four elements.
    ''' </summary>
    Private Sub aggiungiElementoMatricePostazioni(ByRef matricePostazioni() As Postazione)
        Dim max As Integer = 0
        If Not IsNothing(matricePostazioni) Then
            max = UBound(matricePostazioni) + 1
        End If

        ReDim Preserve matricePostazioni(max)
    End Sub

    Private Sub _bnDuplica_Click(sender As System.Object, e As System.EventArgs) Handles _bnDuplica.Click
        Dim cmdDuplica As SqlCommand = Nothing
        Dim parEmptyDestination As SqlParameter

        ' Validation order: a missing source, then a missing destination, then a matching pair;
        ' each case shows its own message and exits before any database work.
        If _cmbSorgente.SelectedIndex < 0 Then
            Msg.Info(Localizzazione._DG("00350502"), True, 0)
            Exit Sub
        End If

        If _cmbDestinazione.SelectedIndex < 0 Then
            Msg.Info(Localizzazione._DG("00350504"), True, 0)
            Exit Sub
        End If

        ' Equal indexes mean the same workstation, because every combo is filled in the same
        ' order.
        If _cmbSorgente.SelectedIndex = _cmbDestinazione.SelectedIndex Then
            Msg.Info(Localizzazione._DG("00350506"), True, 0)
            Exit Sub
        End If

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            cmdDuplica = _conn.CreateCommand
            parEmptyDestination = New SqlParameter

            With cmdDuplica
                .CommandText = "SP_TOUCH_Z_DUPLICA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmdDuplica, "@postazioneSorgente", ParameterDirection.Input, listaPostazioni(_cmbSorgente.SelectedIndex).codice, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(cmdDuplica, "@postazioneDestinazione", ParameterDirection.Input, listaPostazioni(_cmbDestinazione.SelectedIndex).codice, SqlDbType.NChar, 10)
                ' The parameter object returned here is kept so its Value can be read after
                ' ExecuteNonQuery.
                parEmptyDestination = OLD_FUNCTION.AddParameter(cmdDuplica, "@postazioneIsEmpty", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmdDuplica, "@KCLI", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmdDuplica, "@KAZI", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                .ExecuteNonQuery()

                ' The output value is read back as text and parsed; for example, 2 shows the
                ' two-line message, while 0 or 1 shows nothing and the reload still follows.
                If Integer.Parse(CStr(parEmptyDestination.Value)) > 1 Then
                    Msg.Info(Localizzazione._DG("00350508") + vbNewLine + Localizzazione._DG("00350509"), True, 0)

                End If

                ' Closed before Clear because Clear reopens _conn through CaricaListaPostazioni,
                ' and calling Open on a SqlConnection that is already open throws.
                GestioneDB.KillConn(_conn)

                Clear(_cmbSorgente)
            End With

        Catch ex As Exception
            ' Also closes the connection here so that a failed execution does not leave it open
            ' for the next attempt.
            GestioneDB.KillConn(_conn)
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnElimina_Click(sender As System.Object, e As System.EventArgs) Handles _bnElimina.Click
        If _cmbDaEliminare.SelectedIndex < 0 Then
            Msg.Info(Localizzazione._DG("00350511"), True, 0)
            Exit Sub
        End If

        ' When the user answers no to the confirmation, the handler exits before any connection is
        ' opened.
        If Not Msg.Question(Localizzazione._DG("00350513"), True, 0) Then
            Exit Sub
        End If

        Dim cmdElimina As SqlCommand = Nothing
        Dim parExist As SqlParameter

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            cmdElimina = _conn.CreateCommand
            parExist = New SqlParameter

            With cmdElimina
                .CommandText = "SP_TOUCH_Z_ELIMINA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmdElimina, "@codicePostazione", ParameterDirection.Input, listaPostazioni(_cmbDaEliminare.SelectedIndex).codice, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(cmdElimina, "@KCLI", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmdElimina, "@KAZI", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                .ExecuteNonQuery()

                ' Same ordering as in the duplicate handler: the connection must be closed before
                ' Clear reopens it to reload the list.
                GestioneDB.KillConn(_conn)

                Clear(_cmbSorgente)
            End With
        Catch ex As Exception
            GestioneDB.KillConn(_conn)
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
End Class
