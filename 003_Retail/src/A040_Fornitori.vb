' Maintains supplier records in a Windows Forms window. One save button either inserts a new
' supplier or updates a loaded one, chosen by comparing its caption with localized strings, and a
' delete button removes the supplier held in _artFornitore. All database work goes through stored
' procedures: save, delete and payment-type loading use the shared _conn, while town search and
' town creation each open a short-lived connection. The town is picked from a grid filled by name
' prefix as the user types, and the pick stores its code in _codComune. Any later typing in the
' town, CAP or province fields empties that code, so saving creates a new town row via creaComune.
Imports System.Data.SqlClient
Imports Retail.GestioneDB
Imports Retail.DBG_COMMON
Imports System.ComponentModel


Public Class A040_Fornitori

#Region "Dichiarazioni"
    ''' <summary>
    ''' Rescaler created last in the constructor from the 570x605 design size and a 1024x768
    ''' reference; FormClosed disposes and releases it.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A040_Fornitori"
    ''' <summary>
    ''' Prefix joined to a four-digit suffix to build localization keys; for example MSGPREFX &amp;
    ''' "0001" gives "00320001". Keys beginning with 8888 are passed whole and do not use it.
    ''' </summary>
    Private Const MSGPREFX As String = "0032"

    ''' <summary>
    ''' MDI parent; when it is Nothing the form opens at a fixed position and both offsets are
    ''' forced to 0.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Windows.Forms.Form = Nothing

    ''' <summary>
    ''' Declaring a Decimal as Nothing gives 0; both offsets are also reset to 0 without an MDI
    ''' container before they reach the rescaler.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Supplier last loaded through the Fornitore property; delete sends its Codice, and Clear
    ''' resets it.
    ''' </summary>
    Private _artFornitore As _Strutture.Fornitore
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    ''' <summary>
    ''' Progressive number read by GetProgIdForCode; after a successful insert the same value is
    ''' written back through SP_INSERT_CONTATOREFORNITORI.
    ''' </summary>
    Private _iCount As Integer

    ''' <summary>
    ''' Town search results bound to _dgv_ListaComuni; LoadGridRicerca refills the table for each
    ''' prefix and a pick empties it.
    ''' </summary>
    Private TABELLACOMUNI As New DataTable("TABELLACOMUNI")
    Private _listaComuni() As String = Nothing
    ''' <summary>
    ''' Code of the chosen town, set by a grid pick or by loading a supplier and emptied by any key
    ''' typed in the town, CAP or province boxes. When it is empty at save time, creaComune is
    ''' called.
    ''' </summary>
    Private _codComune As String = String.Empty

#End Region

#Region "Costruttori"

    ''' <summary>
    ''' Orders the setup so that the grid columns exist before TABELLACOMUNI is bound at the end,
    ''' and the MDI parent and offsets are settled before the rescaler reads _offsetMDIX and
    ''' _offsetMDIY.
    ''' </summary>
    Public Sub New(ByVal chiamante As Windows.Forms.Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Dim old_FontSize As Decimal
        Try
            ' It is required by Windows Form Designer
            InitializeComponent()
            ' Columns are defined before binding, so the handlers can read cells by the names
            ' CODICE, DESCRIZIONE, CAP and PROV.
            formattagrigliaRicercaComuni()

            ' set global variables
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' set form graphic
            With Me
                .Width = 570
                .Height = 605
                old_FontSize = 8.25D
                .Font = New Font(.Font.FontFamily, old_FontSize, .Font.Style)
                ' Inside an MDI container the window sits at the container's top-left corner;
                ' standalone it opens at a fixed screen position.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(232, 66)
                End If
                ' Without a container both offsets become 0, so the rescaler below gets only the
                ' global title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then .MdiParent = ._contenitoreMDI Else ._offsetMDIX = 0 : ._offsetMDIY = 0
            End With
            ' create classes for rescaling form (call it as last instruction on the New)
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                           1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                           _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _
                                                           _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 570, 605)

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            _ds = New DataSet
            ' Starts in entry state: fields wiped, CONTANTI preselected and focus on the search
            ' button.
            Clear(_bnRicerca, True)
            _dgv_ListaComuni.DataSource = TABELLACOMUNI

        Catch ex As Exception
            ' A failure during construction is reported here rather than raised, so the caller
            ' still receives the form object.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Form"

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets every caption from keys built on MSGPREFX. The save and close handlers later compare
    ''' the button captions against localized texts, so their behaviour depends on these strings.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                ' Three leading spaces pad the window title.
                .Text = "   " & Localizzazione._DG(MSGPREFX & "0001")

                ._gbGeneral.Text = Localizzazione._DG(MSGPREFX & "0002") ' Dati generali
                ._lblCodice.Text = Localizzazione._DG(MSGPREFX & "0003") ' Codice
                ._lblDenominazione.Text = Localizzazione._DG(MSGPREFX & "0004") ' Denominazione
                ._lblCognome.Text = Localizzazione._DG(MSGPREFX & "0005") ' Cognome
                ._lblNome.Text = Localizzazione._DG(MSGPREFX & "0006") ' Nome
                ._lblNomeBreve.Text = Localizzazione._DG(MSGPREFX & "0007") ' Nome breve

                ._gbRecapiti.Text = Localizzazione._DG(MSGPREFX & "0008") ' Domicili e Recapiti
                ._lblVia.Text = Localizzazione._DG(MSGPREFX & "0009") ' Via
                ._lblComune.Text = Localizzazione._DG(MSGPREFX & "0010") ' Comune
                ._lblTelefono.Text = Localizzazione._DG(MSGPREFX & "0011") ' Telefono
                ._lblFax.Text = Localizzazione._DG(MSGPREFX & "0012") ' Fax
                ._lblCellulare.Text = Localizzazione._DG(MSGPREFX & "0013") ' Cellulare
                ._lblMail.Text = Localizzazione._DG(MSGPREFX & "0014") ' Mail
                ._lblWeb.Text = Localizzazione._DG(MSGPREFX & "0015") ' Web

                ._gbDatiFisc.Text = Localizzazione._DG(MSGPREFX & "0016") ' Dati Fiscali
                ._lblIva.Text = Localizzazione._DG(MSGPREFX & "0017") ' P.IVA
                ._lblCodFiscale.Text = Localizzazione._DG(MSGPREFX & "0018") '  Codice Fiscale

                ._gbPagamenti.Text = Localizzazione._DG(MSGPREFX & "0019") ' Tipologie pagamenti
                ._lblTipologie.Text = Localizzazione._DG(MSGPREFX & "0020") ' Tipologia
                ._gbDatiBanca.Text = Localizzazione._DG(MSGPREFX & "0021") ' Pagamento
                ._lblBanca.Text = Localizzazione._DG(MSGPREFX & "0022") ' Banca

                ._bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0033") ' Inserisce
                ._bnElimina.Text = Localizzazione._DG(MSGPREFX & "0034") ' Elimina
                ._bnRicerca.Text = Localizzazione._DG(MSGPREFX & "0035") ' Ricerca
                ._bnAnnulla.Text = Localizzazione._DG(MSGPREFX & "0036") ' Annulla

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the save button shows the text for key 0533 and at least one
    ''' field holds text. Answering no sets e.Cancel, so the window stays open with its input.
    ''' </summary>
    Private Sub Fornitori_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0533") And CheckSomeTextIsNotEmpty() Then ' Inserisce
                If Not Msg.Question(Localizzazione._DG("88880516") & vbCrLf & Localizzazione._DG("88880517"), True, 0) Then ' Si stanno effettuando delle modifiche all'attuale scheda corrente. Proseguire?
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once closing can no longer be cancelled. A False result from F_Application.Clean_GC is
    ''' turned into an exception so it reaches the error message below.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' dispose rescaleformclass
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Close raises Closing first, so the unsaved-changes prompt there can still keep the
            ' form open.
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' ClearInput wipes the form's inputs, and the three town fields are then cleared explicitly.
    ''' CONTANTI is added, when the list does not hold it yet, and selected so the payment type is
    ''' never blank after a clear. startObject receives the focus whether or not clean is set.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' With clean set to False only the focus moves; the validators use this to put the cursor
        ' on the field they report without losing any input.
        If clean Then
            ClearInput(Me)
            ' Forgets the loaded supplier, so _artFornitore no longer refers to the fields being
            ' emptied.
            _artFornitore = Nothing
            _txt_comune.Text = ""
            _txt_Prov.Text = String.Empty
            _txt_cap.Text = String.Empty
            With _cmbPagamenti
                If Not IsNothing("CONTANTI") Then
                    If Not .Items.Contains("CONTANTI") Then .Items.Add("CONTANTI")
                    .SelectedItem = "CONTANTI"
                Else
                    .SelectedItem = ""
                End If
            End With
        End If
        ' startObject is typed Object, so Focus is bound at run time; callers pass a control, and
        ' this line runs outside any Try.
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Reports whether anything has been typed, for the Closing prompt. Controls are matched by
    ''' exact type name, so only plain TextBox and ComboBox instances count, not subclasses. Inside
    ''' a GroupBox the payment combo is skipped, since Clear always preselects a value there. On an
    ''' error the message is shown and the function returns the default False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each c As Windows.Forms.Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each b As Windows.Forms.Control In c.Controls
                        If b.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or b.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not b.Text = "" AndAlso (Not b.Name = "_cmbPagamenti") Then
                                CheckSomeTextIsNotEmpty = True
                                Exit Function
                            End If
                        End If
                    Next
                Else
                    ' For a top-level control that is not a GroupBox, every top-level TextBox or
                    ' ComboBox is checked, with no exclusion for the payment combo.
                    For Each b As Windows.Forms.Control In Me.Controls
                        If b.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or b.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not b.Text = "" Then
                                CheckSomeTextIsNotEmpty = True
                                Exit Function
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Refills the combo with an empty first entry, then the first column of every row as text; a
    ''' DBNull cell becomes an empty string through ToString.
    ''' </summary>
    Private Sub LoadCombo(ByVal combo As ComboBox, ByVal tabella As DataTable)
        Dim r As DataRow
        Try
            combo.Items.Clear()
            combo.Items.Add("")
            For Each r In tabella.Rows
                If Not IsNothing(r.Item(0).ToString) Then
                    combo.Items.Add(r.Item(0).ToString)
                End If
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim param As New SqlParameter

        Try
            With cmd
                .CommandText = "SP_SELECT_PROGID_FORNITORI"
                .CommandType = CommandType.StoredProcedure
                param = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Throw
        End Try
        ' Read after the Try, so this line runs only when the procedure completed without an
        ' exception.
        _iCount = param.Value
        Return param.Value.ToString
    End Function

    ''' <summary>
    ''' Guards delete by checking only the fiscal code box. True blocks the delete after a message
    ''' and moves focus to the name box. With a filled box, or after an error, execution reaches the
    ''' end and the function returns the default False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtCodFiscale.Text.Equals("") Then
                Msg.Info(Localizzazione._DG(MSGPREFX & "0501") & vbCrLf & Localizzazione._DG(MSGPREFX & "0502"), True, 0) ' Prima di procedere è obbligatorio inserire
                Clear(_txtDenominazione, False)
                Return True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Walks the GroupBoxes in Controls order and stops at the first empty TextBox or ComboBox
    ''' whose name is listed. It shows that field's message, focuses it and returns True to block
    ''' the save. Example: with the name filled and the street empty, the street message appears,
    ''' focus goes to the street box and nothing is written.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each c As Windows.Forms.Control In Me.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each b As Windows.Forms.Control In c.Controls
                        If b.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or b.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            ' Controls outside a GroupBox and empty fields not named below are
                            ' never reported. Because Controls order decides which field is
                            ' reported first, reordering controls in the designer changes that
                            ' choice.
                            If b.Text = "" Then
                                Dim nomeControllo As String = b.Name
                                Select Case nomeControllo
                                    Case "_txtDenominazione"
                                        Msg.Info(Localizzazione._DG(MSGPREFX & "0504"), True, 0) ' Inserire una Denominazione
                                        Clear(b, False)
                                        Return True
                                    Case "_txtVia"
                                        Msg.Info(Localizzazione._DG(MSGPREFX & "0506"), True, 0) ' Inserire una Via
                                        Clear(b, False)
                                        Return True
                                    Case "_cmbComune"
                                        Msg.Info(Localizzazione._DG(MSGPREFX & "0508"), True, 0) ' Inserire il comune
                                        Clear(b, False)
                                        Return True
                                    Case "_txtIva"
                                        Msg.Info(Localizzazione._DG(MSGPREFX & "0510"), True, 0) ' Inserire una Partita Iva
                                        Clear(b, False)
                                        Return True
                                    Case "_txtCodFiscale"
                                        Msg.Info(Localizzazione._DG(MSGPREFX & "0512"), True, 0) ' Inserire un Codice Fiscale
                                        Clear(b, False)
                                        Return True
                                    Case "_cmbPagamenti"
                                        Msg.Info(Localizzazione._DG(MSGPREFX & "0514"), True, 0) ' Inserire una tipologia pagamento
                                        Clear(b, False)
                                        Return True
                                End Select
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Opens _conn, validates, then branches on the save caption: the text for key 0520 inserts,
    ''' the text for 0522 updates, and any other caption does nothing after validation. Setting
    ''' ConnectionString requires a closed connection, so each run depends on KillConn in the
    ''' previous handler's Finally. Every exception, including the address checks, ends in the
    ''' single Catch, and the connection goes to KillConn in Finally.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = CNS(0)
            _conn.Open()
            cmd = _conn.CreateCommand

            With cmd
                If Not CheckIsEmpty() Then ' controlla che gli elementi nevralgici non siano vuoti
                    If _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0520") Then 'Bottone inserisce
                        ' An empty short name is filled from the denomination before the
                        ' parameters read it, so that value is both stored and shown in the box.
                        If _txtNomeBreve.Text = "" Then
                            _txtNomeBreve.Text = _txtDenominazione.Text
                        End If
                        .CommandText = "SP_INSERT_FORNITORI"
                        .CommandType = CommandType.StoredProcedure
                        ' Root and company codes are sent upper-cased in three-character NChar
                        ' parameters.
                        AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                        AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' GetProgIdForCode runs its own command on the same open connection while
                        ' this command's parameters are still being built, and it sets _iCount for
                        ' use after the insert.
                        AddParameter(cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                        AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text.Trim, SqlDbType.VarChar, 1000)
                        ' CAP, town and province are checked in that order. The first blank one
                        ' raises an exception whose text becomes the message shown by the Catch,
                        ' before creaComune can add a town row.
                        If Trim(_txt_cap.Text) = String.Empty Then
                            Throw New Exception("Inserire Il Cap")
                        Else
                            If Trim(_txt_comune.Text) = String.Empty Then
                                Throw New Exception("Inserire Il Comune")
                            Else
                                If Trim(_txt_Prov.Text) = String.Empty Then
                                    Throw New Exception("Inserire la Provincia")
                                End If
                            End If
                        End If
                        ' An empty _codComune means the town was not chosen from the lookup grid,
                        ' or its name, CAP or province was edited afterwards. In that case a new town
                        ' row is created and its returned code is used.
                        If _codComune = String.Empty Then
                            ' creaComune opens a second connection while _conn stays open; if it
                            ' throws, the save stops in the Catch and no supplier row is written.
                            AddParameter(cmd, "@codcomune", ParameterDirection.Input, creaComune(), SqlDbType.VarChar, 0)
                        Else
                            AddParameter(cmd, "@codcomune", ParameterDirection.Input, _codComune, SqlDbType.VarChar, 0)
                        End If
                        AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                        AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar, 0)
                        AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@IBAN", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@IBANDESC", ParameterDirection.Input, _txtBanca.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@web", ParameterDirection.Input, _txtweb.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@eliminato", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                        Dim param As SqlParameter = AddParameter(cmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                        ' ExecuteNonQuery returns the affected row count; 0, or -1 when the
                        ' procedure suppresses counts, takes the error branch.
                        If .ExecuteNonQuery > 0 Then
                            ' The same command object is reused: its parameters are cleared,
                            ' CommandType stays StoredProcedure, and the counter procedure
                            ' receives the _iCount read earlier by GetProgIdForCode.
                            .Parameters.Clear()
                            .CommandText = "SP_INSERT_CONTATOREFORNITORI"
                            AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                            .ExecuteNonQuery()
                            ' A successful insert resets the form for the next entry, with focus
                            ' on the search button.
                            Clear(_bnRicerca, True)
                        Else
                            Msg.Err(Localizzazione._DG("88880503") & " FORNITORI", True, 0)
                        End If
                    ElseIf _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0522") Then
                        If _txtNomeBreve.Text = "" Then
                            _txtNomeBreve.Text = _txtDenominazione.Text
                        End If
                        .CommandText = "SP_UPDATE_FORNITORI"
                        .CommandType = CommandType.StoredProcedure
                        ' The update is keyed on the code shown in the supplier code box, not on
                        ' _artFornitore.
                        AddParameter(cmd, "@code", ParameterDirection.Input, _txtCodFornitore.Text, SqlDbType.NChar, 0)
                        AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text.Trim, SqlDbType.VarChar, 1000)
                        If Trim(_txt_cap.Text) = String.Empty Then
                            Throw New Exception("Inserire Il Cap")
                        Else
                            If Trim(_txt_comune.Text) = String.Empty Then
                                Throw New Exception("Inserire Il Comune")
                            Else
                                If Trim(_txt_Prov.Text) = String.Empty Then
                                    Throw New Exception("Inserire la Provincia")
                                End If
                            End If
                        End If
                        ' Same town rule as insert: a loaded supplier keeps its stored town code
                        ' unless a key was pressed in the town, CAP or province box since loading.
                        If _codComune = String.Empty Then
                            AddParameter(cmd, "@codcomune", ParameterDirection.Input, creaComune(), SqlDbType.VarChar, 0)
                        Else
                            AddParameter(cmd, "@codcomune", ParameterDirection.Input, _codComune, SqlDbType.VarChar, 0)
                        End If
                        AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                        AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.NChar, 0)
                        AddParameter(cmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@IBAN", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@IBANDESC", ParameterDirection.Input, _txtBanca.Text, SqlDbType.VarChar, 0)
                        AddParameter(cmd, "@web", ParameterDirection.Input, _txtweb.Text, SqlDbType.VarChar, 0)
                        If .ExecuteNonQuery > 0 Then
                            Clear(_bnRicerca, True)
                            ' After a successful update the captions switch to the texts for keys
                            ' 0523 and 0524.
                            _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0523")
                            _bnAnnulla.Text = Localizzazione._DG(MSGPREFX & "0524")
                        Else
                            Msg.Err(Localizzazione._DG("88880504") & " FORNITORI", True, 0)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the generic search dialog modally for suppliers, with this form as the caller; the
    ''' Using block disposes it once ShowDialog returns.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            Using nfric As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "FORNITORI", _
                                       _Enumerazioni.ValueCallerToReturned.Fornitore, _Enumerazioni.ModalityQuery.FornitoriForm, "")
                nfric.ShowDialog(Me)
            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing

        If Not CheckIsEmptyForDelete() Then 'Prima di eliminare occorre verificare che tutti gli elementi nevralgici non siano vuoti
            If Msg.Question(Localizzazione._DG("88880544"), True, 0) Then ' Attenzione! Questa operazione è irreversibile. Continuare? 
                Try
                    If IsNothing(_conn) Then _conn = New SqlConnection
                    _conn.ConnectionString = CNS(0)
                    _conn.Open()

                    cmd = _conn.CreateCommand
                    Dim param As New SqlParameter

                    With cmd
                        .CommandText = "SP_DELETE_FORNITORI"
                        .CommandType = CommandType.StoredProcedure
                        ' The code comes from _artFornitore, which the Fornitore property sets and
                        ' Clear resets.
                        AddParameter(cmd, "@code", ParameterDirection.Input, _artFornitore.Codice, SqlDbType.NChar, 0)
                        param = AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                        .ExecuteNonQuery()
                        ' An @esito of 0 means success: the form is cleared and the captions go
                        ' back to the texts for keys 0536 and 0526. Values 1, 2, 3 and 8 each show
                        ' their own message, and any other value shows the generic delete error.
                        Select Case param.Value
                            Case 0
                                Clear(_bnRicerca, True)
                                _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0536") ' Inserisce
                                _bnAnnulla.Text = Localizzazione._DG(MSGPREFX & "0526") ' Annulla
                            Case 1
                                Msg.Err(Localizzazione._DG(MSGPREFX & "0527"), True, 0)
                            Case 2
                                Msg.Err(Localizzazione._DG(MSGPREFX & "0528"), True, 0)
                            Case 3
                                Msg.Err(Localizzazione._DG(MSGPREFX & "0529"), True, 0)
                            Case 8
                                Msg.Err(Localizzazione._DG(MSGPREFX & "0530"), True, 0)
                            Case Else
                                Msg.Err(Localizzazione._DG("88880505"), True, 0)
                                ' errore durante l'eliminazione
                        End Select
                    End With
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                Finally
                    KillConn(_conn)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a supplier into the form: it stores the supplier in _artFornitore, fills each field
    ''' and switches the captions to the texts for keys 0534 and 0535. Setting Text from code raises
    ''' no KeyUp, so the stored town code put into _codComune survives, and a save without town
    ''' edits reuses it instead of creating a town.
    ''' </summary>
    Public WriteOnly Property Fornitore() As _Strutture.Fornitore
        Set(ByVal value As _Strutture.Fornitore)
            Try
                _artFornitore = value

                WriteTextValue(_txtCodFornitore, value.Codice)
                WriteTextValue(_txtDenominazione, value.Denominazione.Trim)
                WriteTextValue(_txtCognome, value.cognome)
                WriteTextValue(_txtNome, value.nome)
                WriteTextValue(_txtVia, value.Via)
                _txt_cap.Text = Trim(value.cap)
                _codComune = Trim(value.CodiceComune)
                _txt_comune.Text = Trim(value.Comune)
                _txt_Prov.Text = Trim(value.prov)
                WriteTextValue(_txtTelefono, value.Telefono)
                With _cmbPagamenti
                    ' A payment type that is missing from the list is added first, so that
                    ' SelectedItem can select it.
                    If Not IsNothing(value.TipologiaPagamento) Then
                        If Not .Items.Contains(value.TipologiaPagamento) Then .Items.Add(value.TipologiaPagamento)
                        .SelectedItem = value.TipologiaPagamento
                    Else
                        .SelectedItem = ""
                    End If
                End With
                WriteTextValue(_txtFax, value.Fax)
                WriteTextValue(_txtCellulare, value.Cellulare)
                WriteTextValue(_txtMail, value.Mail)
                WriteTextValue(_txtCodFiscale, value.CodiceFiscale)
                WriteTextValue(_txtIva, value.PIVA)
                WriteTextValue(_txtNomeBreve, value.NomeBreve)
                WriteTextValue(_txtIBan, value.IBAN)
                WriteTextValue(_txtBanca, value.IBANDESC)
                WriteTextValue(_txtweb, value.web)
                _bnInserisce.Text = Localizzazione._DG(MSGPREFX & "0534") ' Modifica
                _bnAnnulla.Text = Localizzazione._DG(MSGPREFX & "0535") ' Cancella

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reloads the payment types each time the list drops down, from
    ''' SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE. The list gets an empty first entry, then
    ''' every non-null first-column value, and the reader is closed before KillConn runs in Finally.
    ''' </summary>
    Private Sub _cmbPagamenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPagamenti.DropDown
        Dim cmd As SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = CNS(0)
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                Dim sqlRead As SqlDataReader = .ExecuteReader
                ' Clearing Items also removes any entry added by the Fornitore property before the
                ' fresh list is filled.
                _cmbPagamenti.Items.Clear()
                _cmbPagamenti.Items.Add("")
                With sqlRead
                    Do While .Read
                        If Not IsDBNull(sqlRead(0)) Then _cmbPagamenti.Items.Add(sqlRead(0))
                    Loop
                    .Close()
                End With
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Defines the five grid columns by hand. Each Name is the key the click and Enter handlers use
    ''' to read a cell, and each DataPropertyName has to match a column returned by
    ''' SP_NEW_SELECT_COMUNE_BY_PREFISSO for the cell to fill.
    ''' </summary>
    Private Sub formattagrigliaRicercaComuni()
        Try

            With _dgv_ListaComuni
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            End With

            Dim DESCRIZIONE_COMUNE As New DataGridViewTextBoxColumn

            With DESCRIZIONE_COMUNE
                .Visible = True
                .HeaderText = "Nome"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE" ' importatissima!!! in quanto usata come label per la gestione del dbcliccl
                .Width = 120
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim CAP_COMUNE As New DataGridViewTextBoxColumn

            With CAP_COMUNE
                .Visible = True
                .HeaderText = "CAP"
                .DataPropertyName = "CAP"
                .Name = "CAP" ' importatissima!!! in quanto usata come label per la gestione del dbcliccl
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim PROV_COMUNE As New DataGridViewTextBoxColumn

            With PROV_COMUNE
                .Visible = True
                .HeaderText = "PROV"
                .DataPropertyName = "PROV"
                .Name = "PROV" ' importatissima!!! in quanto usata come label per la gestione del dbcliccl
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim COD_COMUNE As New DataGridViewTextBoxColumn

            With COD_COMUNE
                ' CODICE is hidden but still read on a pick to fill _codComune.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE" ' importatissima!!! in quanto usata come label per la gestione del dbcliccl
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim IDRIGA As New DataGridViewTextBoxColumn

            With IDRIGA
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA" ' importatissima!!! in quanto usata come label per la gestione del dbcliccl
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            _dgv_ListaComuni.Columns.Add(DESCRIZIONE_COMUNE)
            _dgv_ListaComuni.Columns.Add(CAP_COMUNE)
            _dgv_ListaComuni.Columns.Add(PROV_COMUNE)
            _dgv_ListaComuni.Columns.Add(COD_COMUNE)
            _dgv_ListaComuni.Columns.Add(IDRIGA)

            ' Sorting is turned off, so rows keep the order returned by the procedure and row 0 is
            ' its first result, the one the Down key selects.
            For Each c As DataGridViewColumn In _dgv_ListaComuni.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The Down arrow hands focus to the grid; every other key, even one that leaves the text
    ''' unchanged, empties _codComune and reruns the prefix search. Example: after picking a town,
    ''' pressing Shift in the box still empties the code, so saving creates a new town row.
    ''' </summary>
    Private Sub _txt_comune_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_comune.KeyUp
        Try
            Dim spostaGrigliaSuDatagrid As Boolean = False

            If e.KeyData = Keys.Down Then
                spostaGrigliaSuDatagrid = True
            Else
                _codComune = String.Empty
            End If

            LoadGridRicerca(spostaGrigliaSuDatagrid)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub LoadGridRicerca(ByVal spostaSuGriglia As Boolean)
        Dim prmArray() As SqlParameter
        Dim tr As SqlTransaction = Nothing

        Dim gridview As DataGridView = Nothing

        Dim b_CNSscarico As New SqlConnection


        Try
            gridview = Me._dgv_ListaComuni


            ' Row 0 exists whenever this branch runs, because the grid is made visible only when
            ' the search returned rows.
            If spostaSuGriglia = True And gridview.Visible = True Then
                gridview.ClearSelection()
                gridview.Rows(0).Cells(0).Selected = True
                gridview.Select()
            Else
                TABELLACOMUNI.Rows.Clear()

                ' The connection is opened even when the box is empty and no query follows;
                ' Finally hands it to KillConn in every case.
                b_CNSscarico.ConnectionString = CNS(0)
                b_CNSscarico.Open()
                If _txt_comune.Text.Length > 0 And Not _txt_comune.Text.Equals("") Then
                    ReDim prmArray(0)
                    prmArray(0) = GestioneDB.GetPar__IN("@prefx", _txt_comune.Text, SqlDbType.VarChar, 50)


                    ' tr is Nothing and is passed as the transaction argument.
                    GestioneDB.FillDataTableBySPInTransazione(b_CNSscarico, tr, "SP_NEW_SELECT_COMUNE_BY_PREFISSO", _
                                                                    prmArray, TABELLACOMUNI)

                    If TABELLACOMUNI.Rows.Count > 0 Then
                        ' The grid is hidden while its DataSource is reassigned and shown again
                        ' afterwards; ClearSelection leaves no row picked until the user chooses
                        ' one.
                        gridview.Visible = False
                        gridview.DataSource = TABELLACOMUNI
                        gridview.Visible = True
                        gridview.ClearSelection()
                    Else
                        gridview.Visible = False
                    End If
                Else
                    ' Empty text hides the grid; setting the local variable to Nothing leaves the
                    ' control itself untouched.
                    If Not IsNothing(gridview) Then
                        gridview.Visible = False
                        gridview = Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' chiude la connessione
            KillConn(b_CNSscarico)
        End Try
    End Sub

    ''' <summary>
    ''' A click on the header row (index -1) is ignored. Otherwise the handler reads the row the
    ''' click has just made current and copies its code, name, CAP and province into the fields.
    ''' Finally hides the grid even when an error occurred.
    ''' </summary>
    Private Sub _dgv_ListaComuni_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaComuni.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub
        Dim gridview As DataGridView = Nothing

        Try
            gridview = CType(sender, DataGridView)
            _codComune = gridview.Item("CODICE", gridview.CurrentCell.RowIndex).Value
            ' Setting _txt_comune.Text from code raises no KeyUp, so the _codComune value set just
            ' above is kept.
            _txt_comune.Text = gridview.Item("DESCRIZIONE", gridview.CurrentCell.RowIndex).Value
            _txt_cap.Text = gridview.Item("CAP", gridview.CurrentCell.RowIndex).Value
            _txt_Prov.Text = gridview.Item("PROV", gridview.CurrentCell.RowIndex).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(gridview) Then
                gridview.Visible = False
                gridview = Nothing
                ' BeginInvoke defers emptying the table until the current mouse event returns, so
                ' the bound rows are not removed while the grid is still handling the click.
                BeginInvoke(New MethodInvoker(AddressOf TABELLACOMUNI.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter picks the current row the same way as a mouse click, but here the table is emptied at
    ''' once instead of deferred; other keys keep the grid's normal navigation.
    ''' </summary>
    Private Sub _dgv_ListaComuniKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaComuni.KeyDown
        Dim gridview As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                gridview = CType(sender, DataGridView)
                _codComune = gridview.Item("CODICE", gridview.CurrentCell.RowIndex).Value
                _txt_comune.Text = gridview.Item("DESCRIZIONE", gridview.CurrentCell.RowIndex).Value
                _txt_cap.Text = gridview.Item("CAP", gridview.CurrentCell.RowIndex).Value
                _txt_Prov.Text = gridview.Item("PROV", gridview.CurrentCell.RowIndex).Value
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(gridview) Then
                    gridview.Visible = False
                    gridview = Nothing
                    TABELLACOMUNI.Rows.Clear()
                End If
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Handles both the CAP and province boxes: any key there discards the chosen town code, so a
    ''' later save calls creaComune with the edited values.
    ''' </summary>
    Private Sub _txt_cap_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_cap.KeyUp, _txt_Prov.KeyUp
        Try
            _codComune = String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Function creaComune() As String
        Dim prmArray() As SqlParameter
        Dim tr As SqlTransaction = Nothing
        Dim iret As Integer
        Dim codice As String = String.Empty
        Dim b_CNSscarico As New SqlConnection
        Try
            b_CNSscarico.ConnectionString = CNS(0)
            b_CNSscarico.Open()

            ReDim prmArray(3)
            prmArray(0) = GestioneDB.GetPar_OUT("@codice", String.Empty, SqlDbType.VarChar, 5)
            prmArray(1) = GestioneDB.GetPar__IN("@descrizione", Trim(_txt_comune.Text), SqlDbType.VarChar, 50)
            prmArray(2) = GestioneDB.GetPar__IN("@cap", Trim(_txt_cap.Text), SqlDbType.VarChar, 5)
            prmArray(3) = GestioneDB.GetPar__IN("@prov", Trim(_txt_Prov.Text), SqlDbType.VarChar, 2)

            GestioneDB.EseguiSPInTransazione(b_CNSscarico, tr, "SP_INSERT_COMUNE_ON_FLY", prmArray, iret)
            codice = prmArray(0).Value

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(b_CNSscarico)
        End Try
        Return codice
    End Function


    ''' <summary>
    ''' Fills the bank description from the IBAN as it is typed. Below 14 characters nothing
    ''' happens, and at exactly 14 Backspace empties the bank box. From 15 on, Mid(..., 6, 10) takes
    ''' characters 6 to 15, the ABI and CAB of an Italian IBAN, and the lookup runs when the bank
    ''' box is empty or Enter is pressed. Example: at 15 characters Mid yields exactly ten, while at
    ''' 14 it would yield only nine.
    ''' </summary>
    Private Sub _txtIBan_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtIBan.KeyUp
        Try
            Select Case _txtIBan.Text.Trim.Length
                Case 0 To 13
                    Return
                Case 14
                    If e.KeyCode = Keys.Back Then
                        _txtBanca.Text = ""
                        Return
                    End If
                Case Else
                    If _txtBanca.Text.Trim = "" Or e.KeyCode = Keys.Enter Then
                        _txtBanca.Text = DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_GetDescrizione_ByABICAB(Mid(_txtIBan.Text.Trim, 6, 10))
                        Return
                    End If
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
