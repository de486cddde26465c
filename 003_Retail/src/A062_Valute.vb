' Windows Forms MDI child for maintaining currency records through SQL Server stored procedures. A
' caller loads a record by setting the Valuta property, which fills the text boxes and switches
' the button captions. The insert button then either inserts or updates, depending on which
' localized caption it shows at click time. Delete uses the code held in the stored record, and
' the reference-currency combo is refilled from the database each time it drops down. The insert,
' delete and dropdown handlers all reuse the shared _conn, opening it themselves and handing it to
' GestioneDB.KillConn in their Finally blocks. GetProgIdForCode must run before the counter
' insert, because it is what sets _iCount.
Imports System.Data.SqlClient


Public Class A062_Valute

#Region " Const & Var"

    Const NOMEFORM As String = "A062_Valute"
    ''' <summary>
    ''' Prefix joined to a five-digit suffix to build localization keys in CaricaTesti, e.g. "0070"
    ''' &amp; "00002" gives the key "007000002".
    ''' </summary>
    Const MSGPREFX As String = "0070"

    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed, so it lives exactly as long as the
    ''' open form.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Form = Nothing
    ''' <summary>
    ''' Added to the global title height and border width handed to the rescaler; both are zeroed
    ''' when the form has no MDI container.
    ''' </summary>
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0
    Private _codDivisa As String
    ''' <summary>
    ''' Record last passed to Valuta; delete reads its codice rather than the code text box.
    ''' </summary>
    Private _valute As _Strutture.Valute
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Created lazily by the first handler that needs it and then reused; each handler resets its
    ''' connection string from GestioneDB.CNS(0), opens it, and passes it to KillConn when done.
    ''' </summary>
    Private _conn As SqlConnection
    Private _iCount As Integer

#End Region

#Region " Init "

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try

            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                ' The same 436 x 313 design size is passed to RidimensionamentoForm as the base
                ' size, so scaling starts from these dimensions on a 1024 x 768 reference.
                .Width = 436
                .Height = 313
                'Setta la location del form facendolo comparire in alto a sinistra
                .Font = New System.Drawing.Font(.Font.FontFamily, 8.25, .Font.Style)
                .Location = New System.Drawing.Point(0, 0)

                'Setta il form padre contenitore
                If Not IsNothing(.[_contenitoreMDI]) Then
                    .MdiParent = [_contenitoreMDI]
                Else
                    ' With no MDI container, the rescaler receives only the global title and
                    ' border values, without the caller's offsets.
                    _offsetMDIX = 0
                    _offsetMDIY = 0
                End If

            End With

            'Setta il ridimensionamento del form in base alla risoluzione del client
            Me._CLSrescaleForm = New RidimensionamentoForm(Me,
                                                           1024,
                                                           768,
                                                           Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                           Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                           Libreria_Impostazioni._VG_SCALING_bordoHeightFTW,
                                                           Libreria_Impostazioni._VG_SCALING_offsetFonts,
                                                           Libreria_Impostazioni._VG_SCALING_antisbordo,
                                                           436, 313)

            ' Runs after the rescaler is built and before the captions are loaded.
            Me.CaricaImmagini()

            Me.CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
            End If

            Me._ds = New DataSet

        Catch ex As Exception
            ' Exceptions are reported and not rethrown, so the form is still constructed even if a
            ' setup step fails.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            With Me
                ' The window title gets three leading spaces; the confirm button below uses a full
                ' key with a different prefix rather than MSGPREFX.
                .Text = "   " & Localizzazione._DG(MSGPREFX & "00001")
                .[_lblCodice].Text = Localizzazione._DG(MSGPREFX & "00002")
                .[_lblDivisa].Text = Localizzazione._DG(MSGPREFX & "00003")
                .[_lblCambio].Text = Localizzazione._DG(MSGPREFX & "00004")
                .[_lblDivDiRiferimento].Text = Localizzazione._DG(MSGPREFX & "00005")
                .[_lblImmagineDivisa].Text = Localizzazione._DG(MSGPREFX & "00007")
                .[_bnCercaImmagine].Text = Localizzazione._DG(MSGPREFX & "00008")
                .[_bnInserisce].Text = Localizzazione._DG(MSGPREFX & "00009")
                .[_bnElimina].Text = Localizzazione._DG(MSGPREFX & "00010")
                .[_bnRicerca].Text = Localizzazione._DG(MSGPREFX & "00011")
                .[_bnAnnulla].Text = Localizzazione._DG(MSGPREFX & "00012")
                .[_bnConferma].Text = Localizzazione._DG("00710003")
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Form functions "

    ''' <summary>
    ''' Asks for confirmation only when the insert button shows one particular localized caption and
    ''' at least one field holds text; answering no cancels the close.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            If _bnInserisce.Text = Localizzazione._DG("00700512") And CheckSomeTextIsNotEmpty() Then
                If Not Msg.Question(Localizzazione._DG("88880516") & vbNewLine & Localizzazione._DG("88880517"), True, 0) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Viene intercettato l'evento alla chiusura
    ''' della finestra per liberare le risorse della scalatura
    ''' della form
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A False result from Clean_GC is turned into an exception so it is reported through the
        ' same Msg.Err path as other failures.
        Try

            'Libera la memoria occupata dal gestore di ridimensionamento
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'Forza il Garbage Collector di NET a lavorare
            If F_Application.Clean_GC = False Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Button "

    ''' <summary>
    ''' When any field holds text, a confirmed answer clears every input and resets both captions,
    ''' while a declined answer changes nothing. When all fields are empty, the form simply closes.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles [_bnAnnulla].Click
        Try

            If CheckSomeTextIsNotEmpty() Then
                If Msg.Question(Localizzazione._DG("88880514") & vbNewLine & Localizzazione._DG("88880515"), True, 0) Then

                    ' Clear empties every input on the form through ClearInput(Me) and then puts
                    ' focus on _txtDivisa.
                    Clear(Me._txtDivisa)
                    _bnInserisce.Text = Localizzazione._DG("00700510")
                    _bnAnnulla.Text = Localizzazione._DG("00700511")

                End If
            Else
                Me.Close()
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' per passare dalla finestra di anagrafica divise al
    ''' valore della divisa di riferimento
    ''' </summary>
    Public WriteOnly Property DivisaDiRif() As String
        Set(ByVal value As String)
            ' Also used by _bnConferma_Click to copy the combo selection into the
            ' reference-currency box.
            OLD_FUNCTION.WriteTextValue(_txtDivDiRiferimento, value)
        End Set
    End Property

    ''' <summary>
    ''' Loading a record fills all five text boxes and switches the insert and cancel buttons to the
    ''' captions that the insert and close logic compare against.
    ''' </summary>
    Public WriteOnly Property Valuta() As _Strutture.Valute
        Set(ByVal value As _Strutture.Valute)

            Try

                ' Kept so that _bnElimina_Click deletes by this record's code.
                _valute = value

                OLD_FUNCTION.WriteTextValue(_txtCodDivisa, value.codice)
                OLD_FUNCTION.WriteTextValue(_txtDivisa, value.divisa)
                OLD_FUNCTION.WriteTextValue(_txtCambio, value.cambio)
                OLD_FUNCTION.WriteTextValue(_txtDivDiRiferimento, value.divisariferimento)
                OLD_FUNCTION.WriteTextValue(_txtImmagineDivisa, value.image)

                _bnInserisce.Text = Localizzazione._DG("00700501")
                _bnAnnulla.Text = Localizzazione._DG("00700502")

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' With clean set to False, only the focus moves, so the validators can place the cursor on the
    ''' offending field without losing what the user typed.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            OLD_FUNCTION.ClearInput(Me)
        End If
        ' startObject is declared as Object, so Focus is resolved by late binding at run time.
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True at the first TextBox or ComboBox found with non-empty text. GroupBox children
    ''' are checked one level deep; any other top-level control triggers a scan of the form's own
    ''' controls. Types are matched by their exact full name, so derived control types are not
    ''' counted. If an exception occurs, it is reported and the function returns the default False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                If ctrl.[GetType]().ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each chldctrl As Control In ctrl.Controls
                        If (chldctrl.[GetType]().ToString().Equals("System.Windows.Forms.TextBox") Or chldctrl.[GetType]().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso (chldctrl.Text <> "") Then
                            Return True
                        End If
                    Next
                    ' Skips the scan of the form's top-level controls on GroupBox iterations.
                    Continue For
                End If

                For Each chldctrl As Control In Me.Controls
                    If (chldctrl.[GetType]().ToString().Equals("System.Windows.Forms.TextBox") Or chldctrl.[GetType]().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso (chldctrl.Text <> "") Then
                        Return True
                    End If
                Next
            Next

            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the code box is empty, after showing a message and focusing
    ''' _txtDivisa without clearing anything; otherwise it ends with the default False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If Me._txtCodDivisa.Text.Equals("") Then
                Msg.Info(Localizzazione._DG("00700503") & vbNewLine & Localizzazione._DG("00700504"), True, 0)
                Clear(Me._txtDivisa, False)
                Return True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Among the form's direct TextBox and ComboBox children, only _txtCambio is validated. Text
    ''' that IsNumeric rejects under the current culture, such as "abc" or an empty string, shows a
    ''' message, focuses the field and returns True.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                If (ctrl.[GetType]().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.[GetType]().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso (Not IsNumeric(ctrl.Text)) Then

                    Select Case ctrl.Name
                        Case "_txtCambio"

                            Msg.Info(Localizzazione._DG("00700506"), True, 0)
                            Clear(ctrl, False)
                            Return True

                    End Select
                End If
            Next

            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' _txtDivisa is the only required field: if it is empty among the direct children, a message
    ''' is shown, the field is focused and True is returned, which blocks saving.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                If (ctrl.[GetType]().ToString().Equals("System.Windows.Forms.TextBox") Or ctrl.[GetType]().ToString().Equals("System.Windows.Forms.ComboBox")) AndAlso (ctrl.Text.Equals("")) Then

                    Select Case ctrl.Name
                        Case "_txtDivisa"

                            Msg.Info(Localizzazione._DG("00700508"), True, 0)
                            Clear(ctrl, False)
                            Return True

                    End Select
                End If
            Next

            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Validation runs before the Try block, so a failed check exits without opening the connection
    ''' and without reaching KillConn.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles [_bnInserisce].Click

        Dim cmd As SqlClient.SqlCommand = Nothing

        If CheckIsEmpty() Then Exit Sub
        If CheckIsNotNumeric() Then Exit Sub

        Try
            ' apre la connessione
            If IsNothing([_conn]) Then [_conn] = New SqlConnection
            ' The connection string is reassigned on every click because the same SqlConnection
            ' object is reused after KillConn.
            [_conn].ConnectionString = GestioneDB.CNS(0)
            [_conn].Open()

            ' impostazioni del comando
            cmd = [_conn].CreateCommand
            With cmd

                ' The mode is chosen by comparing the caption with two localized strings. One runs
                ' the insert, the other the update, and any other caption opens and closes the
                ' connection without executing anything.
                If _bnInserisce.Text = Localizzazione._DG("00700513") Then

                    ' The company keys are sent uppercased. The progid is fetched on this same
                    ' open connection while the parameters are built, which also sets _iCount. The
                    ' exchange rate goes through SPCV before Double.Parse, and both flag bits are
                    ' always 0.
                    .CommandText = "SP_INSERT_DIVISE"
                    .CommandType = CommandType.StoredProcedure

                    '@key nchar(3)  
                    OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, Retail.AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    '@keyaz nchar(3)  
                    OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, Retail.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                    'ProgID	            
                    OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode([_conn]), SqlDbType.NChar, 8)
                    '@divisa nvarchar(50)	
                    OLD_FUNCTION.AddParameter(cmd, "@divisa", ParameterDirection.Input, _txtDivisa.Text, SqlDbType.NVarChar, 0)
                    '@cambio float		            
                    OLD_FUNCTION.AddParameter(cmd, "@cambio", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtCambio.Text)), SqlDbType.Float, 0)
                    '@divisariferimento nvarchar(50)	
                    OLD_FUNCTION.AddParameter(cmd, "@divisariferimento", ParameterDirection.Input, _txtDivDiRiferimento.Text, SqlDbType.NVarChar, 0)
                    '@isriferimento bit
                    OLD_FUNCTION.AddParameter(cmd, "@isriferimento", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                    '@eliminato bit	
                    OLD_FUNCTION.AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                    '@image varchar(50)
                    OLD_FUNCTION.AddParameter(cmd, "@image", ParameterDirection.Input, _txtImmagineDivisa.Text, SqlDbType.VarChar, 0)

                    ' Exactly one affected row counts as success. The same command object is then
                    ' reused for the counter procedure; after the parameters are cleared, it keeps
                    ' its StoredProcedure type.
                    If .ExecuteNonQuery = 1 Then

                        .Parameters.Clear()
                        .CommandText = "SP_INSERT_CONTATOREDIVISE"

                        ' _iCount is passed as a string into an Int parameter. For example, a
                        ' progid of 42 is sent as "42" to @progid (NChar 8) and as 42 to @count.
                        OLD_FUNCTION.AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString(), SqlDbType.Int, 0)

                        .ExecuteNonQuery()

                        ' After an insert, the inputs are cleared but the button captions are left
                        ' as they are.
                        Clear(Me._txtDivisa)
                    Else
                        Msg.Err(Localizzazione._DG("88880503") & " DIVISE", True, 0)
                    End If

                ElseIf _bnInserisce.Text = Localizzazione._DG("00700514") Then

                    ' The update is keyed by the text currently in _txtCodDivisa, not by the
                    ' stored _valute record.
                    .CommandText = "SP_UPDATE_DIVISE"
                    .CommandType = CommandType.StoredProcedure

                    '@code nchar(3)					
                    OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodDivisa.Text, SqlDbType.NChar, 0)
                    '@divisa nvarchar(50)	
                    OLD_FUNCTION.AddParameter(cmd, "@divisa", ParameterDirection.Input, _txtDivisa.Text, SqlDbType.NVarChar, 0)
                    '@cambio float		            
                    OLD_FUNCTION.AddParameter(cmd, "@cambio", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtCambio.Text)), SqlDbType.Float, 0)
                    '@divisariferimento nvarchar(50)	
                    OLD_FUNCTION.AddParameter(cmd, "@divisariferimento", ParameterDirection.Input, _txtDivDiRiferimento.Text, SqlDbType.NVarChar, 0)
                    '@isriferimento bit
                    OLD_FUNCTION.AddParameter(cmd, "@isriferimento", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                    '@eliminato bit	
                    OLD_FUNCTION.AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                    '@image varchar(50)	
                    OLD_FUNCTION.AddParameter(cmd, "@image", ParameterDirection.Input, _txtImmagineDivisa.Text, SqlDbType.VarChar, 0)

                    ' The update counts as successful only when exactly one row is reported as
                    ' affected. Any other result shows the error message and leaves the
                    ' form in its current mode.
                    If .ExecuteNonQuery = 1 Then

                        Clear(Me._txtDivisa)
                        ' After a successful update, the buttons are switched to a further pair of
                        ' captions.
                        _bnInserisce.Text = Localizzazione._DG("00700515")
                        _bnAnnulla.Text = Localizzazione._DG("00700516")

                    Else
                        Msg.Err(Localizzazione._DG("88880504") & " DIVISE", True, 0)
                    End If

                End If

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Runs after success or failure once the Try block has been entered.
            GestioneDB.KillConn([_conn])
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles [_bnElimina].Click

        Dim cmd As SqlClient.SqlCommand = Nothing

        ' The check looks at the code text box, while the delete itself uses _valute.codice.
        If CheckIsEmptyForDelete() Then Exit Sub

        Try

            ' apre la connessione
            If IsNothing([_conn]) Then [_conn] = New SqlConnection
            [_conn].ConnectionString = GestioneDB.CNS(0)
            [_conn].Open()

            ' impostazioni del comando
            cmd = [_conn].CreateCommand
            With cmd

                .CommandText = "SP_DELETE_DIVISE"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _valute.codice, SqlDbType.NChar, 0)

                ' The returned row count is not inspected, so the captions are reset and the
                ' inputs cleared whenever the procedure runs without raising.
                .ExecuteNonQuery()

            End With

            _bnInserisce.Text = Localizzazione._DG("00700517")
            _bnAnnulla.Text = Localizzazione._DG("00700518")
            Clear(Me._txtDivisa)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn([_conn])
        End Try
    End Sub

    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles [_bnRicerca].Click
        Try

            ' The search dialog gets this form as caller, no MDI container, zero offsets and the
            ' Valute return kind. It is disposed explicitly because a form shown with ShowDialog
            ' is not disposed when it closes.
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "VALUTE", _Enumerazioni.ValueCallerToReturned.Valute, _Enumerazioni.ModalityQuery.General, "")
            ricerca.ShowDialog(Me)
            ricerca.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Requires an already open connection. It runs a procedure that fills an Int output parameter,
    ''' stores the value in _iCount and returns it as a string; for example, an output of 7 sets
    ''' _iCount to 7 and returns "7".
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim cmd As SqlClient.SqlCommand = pConn.CreateCommand
        Dim paramIsOk As New SqlParameter
        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_VALUTE"
                .CommandType = CommandType.StoredProcedure
            End With
            paramIsOk = OLD_FUNCTION.AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

        _iCount = CInt(paramIsOk.Value)

        Return paramIsOk.Value.ToString()

    End Function

    Private Sub _bnCercaImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles [_bnCercaImmagine].Click
        Try
            Dim currentDirectory As String

            ' The field is cleared before the dialog opens, so cancelling leaves the image path
            ' empty.
            _txtImmagineDivisa.Text = ""


            With OpenFile
                ' The current directory is saved here and restored after the dialog, since a file
                ' dialog can change it.
                currentDirectory = System.IO.Directory.GetCurrentDirectory()
                ' Offers three filters: bmp, jpg and png, one extension each.
                .Filter = "File bitmap (.bmp)|*.bmp|(.jpg)|*.jpg|(.png)|*.png"
                ' Browsing starts in the IMGS\DIVISE folder under the application path.
                .InitialDirectory = AppParameters.Path & "\IMGS\DIVISE"
                .Multiselect = False
                .Title = Localizzazione._DG("00700519")

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    OLD_FUNCTION.WriteTextValue(_txtImmagineDivisa, .FileName)
                End If

                ' ripristina la directory corrente
                System.IO.Directory.SetCurrentDirectory(currentDirectory)

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the list every time the combo opens, so it always reflects the current database
    ''' contents.
    ''' </summary>
    Private Sub _cmbDivDiRiferimento_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbDivDiRiferimento.DropDown

        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            ' apre la connessione
            If IsNothing([_conn]) Then [_conn] = New SqlConnection
            [_conn].ConnectionString = GestioneDB.CNS(0)
            [_conn].Open()

            ' impostazioni del comando
            cmd = [_conn].CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DENOMINAZIONI_DIVISE"
                .CommandType = CommandType.StoredProcedure

                ' recupero della stored procedure in una data reader e chiusura della connessione
                Dim DTR As SqlDataReader = .ExecuteReader

                _cmbDivDiRiferimento.Items.Clear()
                ' A leading empty item lets the user choose no reference currency.
                _cmbDivDiRiferimento.Items.Add("")

                With DTR
                    While .Read
                        If Not IsNothing(DTR(0)) Then
                            ' Only the first column of each row is added to the list.
                            _cmbDivDiRiferimento.Items.Add(DTR(0))
                        End If
                    End While
                    ' The reader is closed before the Finally block hands the connection to
                    ' KillConn.
                    .Close()
                End With
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn([_conn])
        End Try
    End Sub

    'Confermo la valuta di riferimento
    Private Sub _bnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles [_bnConferma].Click
        Try
            ' Copies the combo text into the reference-currency text box through the DivisaDiRif
            ' property.
            DivisaDiRif = _cmbDivDiRiferimento.Text.ToString
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
