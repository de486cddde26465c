' Runs a dialog that a B017_SelezioneBuoniPasto caller opens to collect a municipality, a payment
' type, an IBAN and a bank description, then hands them back to that caller. The constructor sizes
' the form, sets up rescaling, loads localized texts and prefills each combo from a stored
' procedure output parameter. Opening a combo's list replaces it with the full list from another
' stored procedure. Every database step shares _conn, which it opens with a fresh connection
' string and closes through KillConn in Finally. Confirming writes the values and fInfo = True
' into the caller, while cancelling sets fInfo = False.
Imports System.Data
Imports System.Data.SqlClient

Public Class B018_SelezioneBuoniPastoEmittenti

    '*********************************
    '***** Rescale ADD 08/02/2010*****
    '*********************************
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ''' <summary>
    ''' Form name and message prefix; the text keys passed to _DG in this form share the "0037"
    ''' prefix.
    ''' </summary>
    Const NOMEFORM As String = "B018_SelezioneBuoniPastoEmittenti"
    Const MSGPREFX As String = "0037"

    ''' <summary>
    ''' MDI container. When it is Nothing, the constructor forces both offsets to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Stored as Object and cast to B017_SelezioneBuoniPasto at every write-back, so a caller of
    ''' another type makes those casts throw; the handlers catch and report the exception.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra offsets the constructor adds to the title height and border width passed to
    ''' RidimensionamentoForm.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    '***** INTERNAL VAR'S *****

    Private _ds As DataSet
    ''' <summary>
    ''' Connection shared by the four loaders. Setting ConnectionString and calling Open both throw
    ''' on an already open SqlConnection, so each loader depends on the previous KillConn having
    ''' closed it.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Copies of the combo texts, taken only when the user confirms.
    ''' </summary>
    Private _comune As String
    Private _tipoPagamento As String


#Region "FORM FUNCTION HANDLE's"

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Starts at 0, and either loader sets it to -1 on failure. Both loaders always run, so
            ' a single generic message covers a failure in either. The Integer is passed to the
            ' ByRef Short parameters through a temporary that is copied back.
            Dim errCode As Integer = 0

            '----------
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' The fixed 540x335 size matches the design size given to RidimensionamentoForm
            ' against its 1024x768 reference.
            With Me
                .Width = 540
                .Height = 335
                ' Resets the size to 8.25 while keeping family and style, so rescaling starts from
                ' a known font size.
                .Font = New Font(Me.Font.FontFamily, System.Convert.ToSingle(8.25D), Me.Font.Style)
                .Location = New Point(284, 224)

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' A standalone form has no MDI client area to shift for, so the offsets added
                    ' to the scaling parameters become zero.
                    ._offsetMDIX = 0%
                    ._offsetMDIY = 0%
                End If
            End With

            '**********************************************
            '        03/07/2009 - Gestione Form
            '**********************************************

            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                        1024, _
                                                        768, _
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                        _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _
                                                        _VG_SCALING_antisbordo, _
                                                        540, 335)
            '*********************************************************
            '       Caricamento immagini e testi nella form e tasti
            '*********************************************************
            CaricaImmagini()
            CaricaTesti()

            '******************************************
            '   Seleziona Il tipo di form per errori
            '******************************************
            If _VG_errMode = 144 Then

            End If

            '***********************************************
            '       inizializzo parametri maschera 
            '***********************************************

            _ds = New DataSet()

            ' Prefills each combo with the single value returned by its stored procedure. The full
            ' lists are loaded only when a combo is opened.
            LoadComuneIniziale(errCode)
            LoadTipoPagamentoIniziale(errCode)

            If errCode <> 0 Then
                Msg.Err(_DG("88880505"), True)
            End If

        Catch ex As Exception
            ' An exception during construction is traced and shown, and the form object still
            ' exists afterwards.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


    '----------------------------------------------------------
    '   Carica immagini per i bottoni della maschera
    '----------------------------------------------------------
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
    '----------------------------------------------------------
    '   Carica testi maschera secondo impostazioni lingua
    '----------------------------------------------------------
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " + _DG("00370001")

                '  recapiti

                ._gbRecapiti.Text = _DG("00370002")
                ._lblComune.Text = _DG("00370003")

                ' Tipologie Pagamento 

                ._gbPagamenti.Text = _DG("00370004")
                ._lblTipologie.Text = _DG("00370005")

                ' Caricamento tasti

                ._bnInserisce.Text = _DG("00370011")
                ._bnAnnulla.Text = _DG("00370012")
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub



    '-----------------------------------------------------------------
    '   Riceve messaggio di chiusura e permetti o meno la chisura 
    '-----------------------------------------------------------------
#Disable Warning BC42109 ' Il gestore dell'evento riferito a 'Closing' non restituisce alcun valore. Confermare inserimento valore restituito se necessario.
    ''' <summary>
    ''' Runs on every close, including Me.Close from both buttons. If any TextBox or ComboBox inside
    ''' a GroupBox holds text, it asks for confirmation. Yes marks the caller's fInfo False and lets
    ''' the close proceed, and No cancels it. With every field empty, the form closes without
    ''' touching fInfo.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
#Enable Warning BC42109 ' Il gestore dell'evento riferito a 'Closing' non restituisce alcun valore. Confermare inserimento valore restituito se necessario.
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Msg.Question(_DG("88880516") & vbCrLf & _DG("88880517")) Then
                    CType(_chiamante, B017_SelezioneBuoniPasto).fInfo = False
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler after the form is gone. A False result from F_Application.Clean_GC is
    ''' turned into an exception, so it is reported like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub

    '-----------------------------------------------------------
    '   Conferma chiusura e ritorna 0 al chiamante
    '   che provvederà a ricaricare la DataGrid con i dati 
    '   del database per annullare le modifiche
    '-----------------------------------------------------------
#Disable Warning BC42105 ' La funzione 'Click' non restituisce alcun valore in tutti i percorsi del codice. La restituzione di un valore sembra mancante?
#Disable Warning BC42637 ' Percorso del codice in funzione 'Click' non restituisce valore.
    ''' <summary>
    ''' Sets fInfo False before calling Close. If Me_Closing then finds text and the user declines,
    ''' the form stays open with fInfo already False.
    ''' </summary>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Ripristino della indicazione di corretta terminazione
            CType(_chiamante, B017_SelezioneBuoniPasto).fInfo = False
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub
#Enable Warning BC42105 ' La funzione 'Click' non restituisce alcun valore in tutti i percorsi del codice. La restituzione di un valore sembra mancante?
#Enable Warning BC42637 ' Percorso del codice in funzione 'Click' non restituisce valore.



    Private Sub LoadComuneIniziale(ByRef errCode As Short)

        Dim _com As SqlCommand = Nothing
        Dim _parOut As SqlParameter = Nothing

        Try

            Try
                If IsNothing(_conn) Then
                    _conn = New SqlConnection
                End If
                _conn.ConnectionString = CNS()
                _conn.Open()

                _com = _conn.CreateCommand

                With _com
                    .CommandText = "SP_SELECT_COMUNE_PRIMO_EMITTENTE"
                    .CommandType = CommandType.StoredProcedure
                    _parOut = AddParameter(_com, "@comune", ParameterDirection.Output, "", SqlDbType.VarChar, 50)
                    .ExecuteNonQuery()
                End With

                ' Leaves only the prefilled value in the list until the dropdown reloads the full
                ' list.
                _cmbComune.Items.Clear()

                If Not IsNothing(_parOut.Value) Then
                    _cmbComune.Items.Add(_parOut.Value)
                End If

                With _cmbComune
                    If Not IsNothing(_parOut.Value) Then
                        .SelectedItem = _parOut.Value
                    Else
                        .SelectedItem = ""
                    End If
                End With

            Catch ex As Exception
                TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                errCode = -1
            End Try

        Finally
            KillConn(_conn)
        End Try

    End Sub

    Private Sub LoadTipoPagamentoIniziale(ByRef errCode As Short)

        Dim _com As SqlCommand = Nothing
        Dim _parOut As SqlParameter = Nothing

        Try

            Try
                If IsNothing(_conn) Then
                    _conn = New SqlConnection
                End If
                _conn.ConnectionString = CNS()
                _conn.Open()

                _com = _conn.CreateCommand

                With _com
                    .CommandText = "SP_SELECT_TIPOPAGAMENTO_PRIMO_EMITTENTE"
                    .CommandType = CommandType.StoredProcedure
                    _parOut = AddParameter(_com, "@tipopagamento", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
                    .ExecuteNonQuery()
                End With


                ' Leaves only the prefilled payment type in the list until the dropdown reloads
                ' it.
                _cmbPagamenti.Items.Clear()

                If Not IsNothing(_parOut.Value) Then
                    _cmbPagamenti.Items.Add(_parOut.Value)
                End If

                With _cmbPagamenti
                    If Not IsNothing(_parOut.Value) Then
                        .SelectedItem = _parOut.Value
                    Else
                        .SelectedItem = ""
                    End If
                End With

            Catch ex As Exception
                TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                errCode = -1
            End Try

        Finally
            KillConn(_conn)
        End Try

    End Sub

    '-----------------------------------------------------------
    '   cmbComune drop down. reperisce combo comune dal database
    '-----------------------------------------------------------
    Private Sub cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        ' Re-queries the full list each time the list is opened. The list holds a leading blank
        ' item and then the first column of every returned row. Errors are shown immediately,
        ' unlike in the initial loaders.
        Dim _comando As SqlCommand = Nothing
        Dim reader As SqlDataReader

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = CNS()
            _conn.Open()

            _comando = _conn.CreateCommand

            With _comando
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                reader = .ExecuteReader
            End With

            _cmbComune.Items.Clear()

            ' The blank first entry lets the user pick no municipality. An empty combo then fails
            ' the check in CheckIsEmpty.
            _cmbComune.Items.Add("")

            With reader
                While .Read
                    If Not IsNothing(reader.Item(0)) Then
                        _cmbComune.Items.Add(reader.Item(0))
                    End If
                End While
                .Close()
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(_conn)
        End Try

    End Sub



    ''' <summary>
    ''' Same reload-on-open pattern for payment types, calling a stored procedure without
    ''' parameters.
    ''' </summary>
    Private Sub cmbPagamenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown
        Dim _comando As SqlCommand = Nothing
        Dim reader As SqlDataReader

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = CNS()
            _conn.Open()

            _comando = _conn.CreateCommand

            With _comando
                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                reader = .ExecuteReader
            End With

            _cmbPagamenti.Items.Clear()

            ' Blank first entry, for the same reason as in the municipality list.
            _cmbPagamenti.Items.Add("")

            With reader
                While .Read
                    If Not IsNothing(reader.Item(0)) Then
                        _cmbPagamenti.Items.Add(reader.Item(0))
                    End If
                End While
                .Close()
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Proceeds only when CheckIsEmpty returns False. It copies both combo texts, the IBAN and the
    ''' bank description into the caller's properties. It sets fInfo True only after all four are
    ''' written.
    ''' </summary>
    Private Sub _bnInserisce_Click(sender As Object, e As EventArgs) Handles _bnInserisce.Click
        Try

            If Not CheckIsEmpty() Then

                ' Text is read rather than SelectedItem, so whatever the combo displays is what
                ' gets passed back.
                _comune = _cmbComune.Text
                _tipoPagamento = _cmbPagamenti.Text

                CType(_chiamante, B017_SelezioneBuoniPasto).Comune = _comune
                CType(_chiamante, B017_SelezioneBuoniPasto).Pagamento = _tipoPagamento
                CType(_chiamante, B017_SelezioneBuoniPasto).IBAN = _txtIBan.Text
                CType(_chiamante, B017_SelezioneBuoniPasto).IBANDESC = _txtBanca.Text


                ' Conferma corretto inserimento dati
                CType(_chiamante, B017_SelezioneBuoniPasto).fInfo = True

                ' Clears the inputs and moves focus to the municipality combo before closing.
                Clear(_cmbComune)
                Me.Close()

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Sub


#End Region

#Region "Check & Clear"

    ' *****************************************************************
    ' Procedura di pulizia dei campi della maschera
    ' *****************************************************************
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        ' CheckIsEmpty passes clean = False so that only the focus moves to the empty field and
        ' the user's other input is kept.
        If clean Then
            ClearInput(Me)
        End If

        startObject.Focus()

    End Sub

    ' *****************************************************************
    ' Procedura di controllo campi vuoti
    ' *****************************************************************
    Private Function CheckIsEmpty() As Boolean
#Disable Warning BC42105 ' La funzione 'CheckIsEmpty' non restituisce alcun valore in tutti i percorsi del codice. La restituzione di un valore sembra mancante?
#Disable Warning BC42637 ' Percorso del codice in funzione 'CheckIsEmpty' non restituisce valore.

        ' Scans only controls that sit directly inside top-level GroupBoxes. Type names are
        ' compared exactly, so derived control types are not matched. The first empty combo found
        ' in Controls order shows its message, receives focus and makes the function return True.
        ' Example: municipality filled and payment type empty gives message 00370503, focus on
        ' _cmbPagamenti, and True. If an exception is caught, execution falls through and the
        ' function returns the default False.
        Dim _nome As String

        Try
            For Each _guiControl As Control In Me.Controls

                ' ricerco il contenitore pagine
                If _guiControl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    For Each tabpagecontrol As Control In _guiControl.Controls
                        If (tabpagecontrol.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            tabpagecontrol.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) _
                            AndAlso tabpagecontrol.Text = "" Then
                            _nome = tabpagecontrol.Name
                            ' Empty TextBoxes such as the IBAN match the type test but have no
                            ' Case, so the scan moves on and they never block confirmation.
                            Select Case _nome
                                Case "_cmbComune"
                                    Msg.Info(_DG("00370501"))
                                    Clear(_cmbComune, False)
                                    Return True

                                Case "_cmbPagamenti"
                                    Msg.Info(_DG("00370503"))
                                    Clear(_cmbPagamenti, False)
                                    Return True
                            End Select

                        End If
                    Next

                End If
            Next

            Return False

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Uses the same GroupBox scan as CheckIsEmpty but returns True at the first TextBox or
    ''' ComboBox with any text. Me_Closing uses it to decide whether to ask before discarding input.
    ''' A caught exception leads to the default False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
#Disable Warning BC42105 ' La funzione 'CheckSomeTextIsNotEmpty' non restituisce alcun valore in tutti i percorsi del codice. La restituzione di un valore sembra mancante?
#Disable Warning BC42637 ' Percorso del codice in funzione 'CheckSomeTextIsNotEmpty' non restituisce valore.
        Try
            For Each _guiControl As Control In Me.Controls

                ' ricerco il contenitore pagine
                If _guiControl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    For Each tabpagecontrol As Control In _guiControl.Controls
                        If (tabpagecontrol.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            tabpagecontrol.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) _
                            AndAlso tabpagecontrol.Text <> "" Then

                            Return True

                        End If
                    Next

                End If
            Next

            Return False

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Reacts to the trimmed IBAN length after each key. At 0–13 characters nothing happens. At 14,
    ''' Backspace clears the bank description, which covers deleting back from 15 characters. At 15
    ''' or more, the description is looked up only when it is still blank or Enter was pressed, so
    ''' later typing keeps the first result unless Enter forces a refresh.
    ''' </summary>
    Private Sub _txtIBan_KeyUp(sender As Object, e As KeyEventArgs) Handles _txtIBan.KeyUp

        Try

            Select Case _txtIBan.Text.Trim.Length

                Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13

                Case 14
                    If e.KeyCode = Keys.Back Then
                        _txtBanca.Text = ""
                        Exit Sub
                    End If


                ' Mid takes 10 characters from position 6, which is characters 6–15. In an Italian
                ' IBAN these are the ABI at positions 6–10 followed by the CAB at 11–15, which is
                ' why 15 characters are the minimum for the lookup.
                Case Is >= 15
                    If (_txtBanca.Text.Trim = "") Or e.KeyCode = Keys.Enter Then
                        ' prendo la descrizione della banca dalla banca
                        _txtBanca.Text = ARCHIVIO_BANCHE_AGENZIE_GetDescrizione_ByABICAB(Mid(_txtIBan.Text.Trim, 6, 10))
                    End If
            End Select


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try


    End Sub
End Class
