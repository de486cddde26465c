' Handles barcode and supplier-code lookup for the article master form, and manages a session's
' temporary package rows through stored procedures. Pressing Enter in the barcode or supplier-code
' box runs a classifier (CheckTypeBarcode or CheckTypeCodiceFornitore), which stores the returned
' article and package codes in form fields. The key handler then reads those fields, loads the
' article with GetArticoloFromCode and, for a package, selects its row with FindIndexOnListBox
' before calling the list's double-click handler. The lookup and delete methods open the
' form-level _conn themselves and release it through GestioneDB.KillConn in Finally, while the
' insert methods and GetIsAlreadyPresent run on a connection and transaction the caller has
' already opened. Each insert or clear of temporary packages is skipped unless
' _codeIdTemporaneoConfezioni is positive, and lookup helpers report failure by setting errCode to
' -1 instead of throwing.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

#Region " Private "
#End Region


#Region "Metodi Private"

    ''' <summary>
    ''' The caller must have opened _conn and begun trans on it, since this method neither opens nor
    ''' closes the connection. Errors are shown and then rethrown, so the caller can roll back its
    ''' transaction.
    ''' </summary>
    Private Sub InsertConfezioniTemporanee(ByVal codeArticle As String, ByVal qtaArtSingolo As Double, ByVal trans As SqlClient.SqlTransaction)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            ' With _codeIdTemporaneoConfezioni zero or negative, no command is sent and the method
            ' returns without error, so the caller's transaction sees no change.
            If _codeIdTemporaneoConfezioni > 0 Then
                cmd = _conn.CreateCommand
                cmd.Transaction = trans
                cmd.CommandText = "SP_LOAD_OR_CLEAR_CONFEZIONITEMPORANEE_BYCODID"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Clear()

                ' Root and company keys are uppercased and sent as NChar(3), while article and
                ' operator codes go as NChar(16); SqlClient truncates input strings longer than
                ' the declared size.
                OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@codeArticle", ParameterDirection.Input, codeArticle, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@qtaArtSingolo", ParameterDirection.Input, qtaArtSingolo, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cmd, "@codeIdTemporaneoSessione", ParameterDirection.Input, _codeIdTemporaneoConfezioni, SqlDbType.Int, 0)
                ' A value of 1 for @modeInsert selects the insert behaviour of the shared
                ' procedure; DeleteConfezioniTemporanee calls the same procedure with False.
                OLD_FUNCTION.AddParameter(cmd, "@modeInsert", ParameterDirection.Input, 1, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                ' The command runs inside trans, so the rows it writes become permanent only when
                ' the caller commits.
                cmd.ExecuteNonQuery()

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            ' A bare Throw keeps the original stack trace while handing the exception back to the
            ' caller for rollback, after the message has already been shown here.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' This method has the same contract and parameters as InsertConfezioniTemporanee but targets
    ''' the ATG variant of the procedure: the caller owns the open _conn and trans, and errors are
    ''' shown and then rethrown.
    ''' </summary>
    Private Sub InsertConfezioniTemporaneeATG(ByVal codeArticle As String, ByVal qtaArtSingolo As Double, ByVal trans As SqlClient.SqlTransaction)
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            If _codeIdTemporaneoConfezioni > 0 Then
                cmd = _conn.CreateCommand
                cmd.Transaction = trans
                cmd.CommandText = "SP_ATG_LOAD_OR_CLEAR_CONFEZIONITEMPORANEE_BYCODID"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Clear()

                OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@codeArticle", ParameterDirection.Input, codeArticle, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@qtaArtSingolo", ParameterDirection.Input, qtaArtSingolo, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cmd, "@codeIdTemporaneoSessione", ParameterDirection.Input, _codeIdTemporaneoConfezioni, SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cmd, "@modeInsert", ParameterDirection.Input, 1, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                cmd.ExecuteNonQuery()

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            Throw
        End Try
    End Sub

    Private Sub DeleteConfezioniTemporanee()
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try

            ' Unlike the insert methods, this method opens _conn itself, so it must run while
            ' _conn is closed; setting ConnectionString or calling Open on an already open
            ' connection throws, and the Catch handles that.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            If _codeIdTemporaneoConfezioni > 0 Then
                cmd = _conn.CreateCommand
                cmd.CommandText = "SP_LOAD_OR_CLEAR_CONFEZIONITEMPORANEE_BYCODID"
                cmd.CommandType = CommandType.StoredProcedure

                ' In clear mode, only the company, session id and operator carry form values; the
                ' root key, article code and quantity are sent blank or zero.
                OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, "", SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cmd, "@codeArticle", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cmd, "@qtaArtSingolo", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cmd, "@codeIdTemporaneoSessione", ParameterDirection.Input, _codeIdTemporaneoConfezioni, SqlDbType.Int, 0)
                ' False for @modeInsert selects the clearing behaviour of the procedure that
                ' InsertConfezioniTemporanee calls in insert mode.
                OLD_FUNCTION.AddParameter(cmd, "@modeInsert", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                OLD_FUNCTION.AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                cmd.ExecuteNonQuery()

            End If

        Catch ex As Exception
            ' The error is shown but not rethrown, so callers carry on as if the clear had
            ' completed.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' KillConn runs on every path, including when Open itself failed.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the single-article fields typed in the form into a structure; if a property rejects
    ''' its text, the error is shown and the object is returned with only the fields assigned before
    ''' that one.
    ''' </summary>
    Private Function GetInfoArtSingolo() As _Strutture.ArticoloInFormConfezione
        Dim retObj As New _Strutture.ArticoloInFormConfezione
        Try
            retObj.Denominazione = _txtDenominazione.Text
            retObj.Fornitore = _txtFornitore.Text
            retObj.PrezzoAcquisto = _txtPrezzoAcquisto.Text
            retObj.PrezzoVendita = _txtPrezzoVendita.Text
            retObj.CodArtFornitore = _txtCodFornitore.Text

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

        Return retObj

    End Function
#End Region

    Private Sub _bnScartaConfezioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnScartaConfezioni.Click
        ' The Standard edition always gets the three-line info message instead of the dialog;
        ' other editions need at least one of the listed modules enabled.
        If Guardian._Versione = Guardian.Versioni.Standard Then
            Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
        Else
            ' This condition is true only when every listed module is off, and then the same info
            ' message is shown.
            If Not Guardian._Mod_TABACCHI And Not Guardian._Mod_BAR And Not Guardian._Mod_RISTORANTE And Not Guardian._Mod_BEAUTY And Not Guardian._Mod_PLAYA And Not Guardian._Mod_MULTIAZIENDA Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
            Else
                Try
                    ' The dialog is seeded with the current _scartaConfezioni level and count, and
                    ' its values are copied back after ShowDialog whatever the dialog result;
                    ' Using disposes the form only after they are read.
                    Using form = New A029_ScartaConfezioniParametri(Me, Nothing, 0D, 0D, _scartaConfezioni.LivelloGiacenza, _scartaConfezioni.nConf)
                        With form
                            .ShowDialog(Me)
                            _scartaConfezioni.LivelloGiacenza = .LivelloGiacenza
                            _scartaConfezioni.nConf = .nConfDaScartare
                        End With
                    End Using
                Catch ex2 As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex2, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads one article by barcode on its own connection; when no row matches, a default Article
    ''' is returned with errCode unchanged, so errCode alone does not reveal a miss.
    ''' </summary>
    Private Function GetArticoloFromBarcode(ByVal barcode As String, ByRef errCode As Int16) As _Strutture.Article
        Dim retObj As New _Strutture.Article
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_BYBARCODE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@barcode", ParameterDirection.Input, barcode, SqlDbType.NChar, 20)
            End With
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            ' If the procedure returns several rows, each one overwrites retObj and the last row
            ' wins; Barcode is always taken from the input rather than from the row.
            While dr.Read
                ' CStr, CBool and CDbl throw on a DBNull column, which leads to the Catch with
                ' errCode -1 and retObj filled only up to that column.
                retObj.Codice = CStr(dr("CODICE"))
                retObj.Denominazione = CStr(dr("DENOMINAZIONE"))
                retObj.InPromozione = CBool(dr("INPROMOZIONE"))
                retObj.Marca = CStr(dr("MARCA"))
                retObj.Gruppo = CStr(dr("GRUPPO"))
                retObj.Categoria = CStr(dr("CATEGORIA"))
                retObj.Fornitore = CStr(dr("FORNITORE"))
                retObj.Barcode = barcode
                retObj.InConfezione = CBool(dr("INCONFEZIONE"))
                retObj.DescrizioneTouchScreen = CStr(dr("DESCRIZIONETUCH"))
                retObj.Image = CStr(dr("IMAGE"))
                retObj.Notes = CStr(dr("ANNOTAZIONI"))
                retObj.CodeArtFornitore = CStr(dr("CODARTFORNITORE"))
                retObj.PrezzoVendita = CDbl(dr("PREZZOVENDITA"))
                retObj.PrezzoAcquisto = CDbl(dr("PREZZO"))
                retObj.Agio = CDbl(dr("AGIO"))
                retObj.UnitiesInVendita = CStr(dr("MODEVENDITA"))
                retObj.UnitiesInAcquisto = CStr(dr("MODEACQUISTO"))
                retObj.UnitiesInRiordino = CStr(dr("UDMRIORDINO"))
                retObj.Peso = CDbl(dr("PESO"))
                retObj.VenditaLibera = CBool(dr("VENDITALIBERA"))
                retObj.Tipoagio = CByte(dr("TIPOAGIO"))
            End While
            dr.Close()
        Catch ex As Exception
            ' The error is traced without a message to the user; the caller decides what to show
            ' based on errCode.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return retObj
    End Function

    ''' <summary>
    ''' Looks the article up through a Z010_RicercaGeneralizzata instance created only to call its
    ''' GetArticoloFromCode; errCode is never assigned here, so callers see whatever value they
    ''' passed in.
    ''' </summary>
    Private Function GetArticoloFromCode(ByVal code As String, ByRef errCode As Int16) As _Strutture.Article
        Dim ricercaGeneralizzata As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.General, "")
        Dim retArticolo As _Strutture.Article
        retArticolo = ricercaGeneralizzata.GetArticoloFromCode(code)
        ricercaGeneralizzata = Nothing
        Return retArticolo
    End Function

    ''' <summary>
    ''' Asks the database whether a barcode or a supplier article code already exists, chosen by
    ''' modality, on the caller's connection and transaction; cConn is neither opened nor closed
    ''' here.
    ''' </summary>
    Private Function GetIsAlreadyPresent(ByVal cConn As SqlClient.SqlConnection, ByVal trans As SqlClient.SqlTransaction, ByVal codArticolo As String,
                                         ByVal item As String, ByVal codFornitore As String, ByVal modality As _Enumerazioni.ModalityIsPresent, ByRef errCode As Int16) As Boolean
        Dim retObject As Boolean = False
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            Dim _isPresent As SqlClient.SqlParameter = Nothing

            cmd = cConn.CreateCommand
            With cmd
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure
                Select Case modality
                    ' Barcode mode also sends the scale-reading setting _VG_leggi_bilance as
                    ' @VENDITA_A_PESO_ON.
                    Case _Enumerazioni.ModalityIsPresent.Barcode
                        .CommandText = "SP_SELECT_IS_PRESENT_CODEBARCODE"
                        OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        OLD_FUNCTION.AddParameter(cmd, "@barcode", ParameterDirection.Input, item, SqlDbType.NChar, 20)
                        OLD_FUNCTION.AddParameter(cmd, "@VENDITA_A_PESO_ON", ParameterDirection.Input, Libreria_Impostazioni._VG_leggi_bilance, SqlDbType.Bit, 0)
                    ' Supplier-code mode passes the article as @codProdotto and limits the check
                    ' to codFornitore.
                    Case _Enumerazioni.ModalityIsPresent.CodArtFornitore
                        .CommandText = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA"
                        OLD_FUNCTION.AddParameter(cmd, "@codProdotto", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        OLD_FUNCTION.AddParameter(cmd, "@codartfornitore", ParameterDirection.Input, item, SqlDbType.NChar, 16)
                        OLD_FUNCTION.AddParameter(cmd, "@codFornitore", ParameterDirection.Input, codFornitore, SqlDbType.NChar, 16)
                End Select
                ' @isPresent is added after the Select, so both modes share the one output
                ' parameter, which is read back with CBool after execution.
                _isPresent = OLD_FUNCTION.AddParameter(cmd, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)
            End With
            cmd.ExecuteNonQuery()
            ' On any error the result stays False and errCode becomes -1, so False means "not
            ' present" only while errCode is still 0.
            retObject = CBool(_isPresent.Value)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

        Return retObject

    End Function

    ''' <summary>
    ''' Lookup runs only when _txtDenominazione is empty and the key is Enter; e.Handled = True
    ''' stops the Enter character from reaching the text box.
    ''' </summary>
    Private Sub _txtCodiceABarre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodiceABarre.KeyPress
        Try
            If _txtDenominazione.Text = "" Then
                Dim errorCode As Int16 = 0
                If e.KeyChar = ControlChars.Cr Then
                    e.Handled = True
                    ' CheckTypeBarcode fills _codArticoloByBarcode and _codConfezioneByBarcode as
                    ' a side effect, and the branches below read those fields, so it must run
                    ' first.
                    Dim validBarcodeForm As _Enumerazioni.ValueCallerToReturned = CheckTypeBarcode(_txtCodiceABarre.Text, errorCode)
                    Select Case errorCode
                        Case 0
                            'ARTICOLO SINGOLO
                            If validBarcodeForm = _Enumerazioni.ValueCallerToReturned.Articolo Then
                                'POSSO INSERIRE UN NUOVO BARCODE ASSOCIATO AL CODICE ARTICOLO
                                If _codArticoloByBarcode = "" Then
                                    ' An empty article code is treated as not found: the box is
                                    ' cleared and an info message is shown.
                                    Clear(_txtCodiceABarre, True)
                                    Msg.Info("Prodotto non Trovato", True, 0)
                                Else
                                    'ARTICOLO MANCA IN FORM, CERCATA IN DB OVVIAMENTE ESISTE
                                    Me.Articolo = GetArticoloFromCode(_codArticoloByBarcode, errorCode)
                                    ' errorCode is still the value CheckTypeBarcode left, which is
                                    ' 0 on this path, because GetArticoloFromCode does not assign
                                    ' it.
                                    Select Case errorCode
                                        Case 0
                                            ' _bnArtFornitore is enabled once Me.Articolo has been
                                            ' set from the lookup.
                                            _bnArtFornitore.Enabled = True
                                        Case Else
                                            Msg.Err(Localizzazione._DG("88880505"), True, 0)
                                    End Select
                                End If
                                'CONFEZIONE
                            ElseIf validBarcodeForm = _Enumerazioni.ValueCallerToReturned.Confezione Then
                                ' An empty package code is skipped, and a code not found in the
                                ' list is reported as an error before the double-click handler runs.
                                If Not String.IsNullOrEmpty(_codConfezioneByBarcode) Then
                                    ' The package path first loads the article returned by the
                                    ' same lookup, then looks for the package in the list.
                                    Me.Articolo = GetArticoloFromCode(_codArticoloByBarcode, errorCode)
                                    Select Case errorCode
                                        Case 0
                                            ' The row position in the CONFEZIONI_TEMPORANEE table
                                            ' is used directly as the list index, which assumes
                                            ' the list shows that table's rows in the same order.
                                            _lstConfezione.SelectedIndex = FindIndexOnListBox(_codConfezioneByBarcode, errorCode)
                                            If _lstConfezione.SelectedIndex < 0 Then errorCode = -1
                                            Select Case errorCode
                                                Case 0
                                                    ' Reusing the double-click handler makes a scanned
                                                    ' package barcode act like double-clicking its row.
                                                    _lstConfezione_DoubleClick(_lstConfezione, New System.EventArgs)
                                                Case Else
                                                    Msg.Err(Localizzazione._DG("88880505"), True, 0)
                                            End Select
                                        Case Else
                                            Msg.Err(Localizzazione._DG("88880505"), True, 0)
                                    End Select
                                End If
                            End If
                        Case Else
                            ' Any non-zero errorCode from CheckTypeBarcode shows the generic error
                            ' message.
                            Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    End Select
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Classifies a barcode as a single article or a package through one stored procedure with
    ''' three output parameters, leaving the returned codes in form fields for the caller.
    ''' </summary>
    Private Function CheckTypeBarcode(ByVal barcode As String, ByRef errCode As Int16) As _Enumerazioni.ValueCallerToReturned
        Dim retObj As _Enumerazioni.ValueCallerToReturned
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            Dim codeArticle As SqlClient.SqlParameter = Nothing
            Dim codeConfezione As SqlClient.SqlParameter = Nothing
            Dim isArticoloSingolo As SqlClient.SqlParameter = Nothing

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_CONFEZIONI_BY_BARCODES"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codeBarcode", ParameterDirection.Input, barcode, SqlDbType.NChar, 20)

                ' The output parameters start as empty strings and True, and the procedure's
                ' values replace them after execution.
                codeArticle = OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                codeConfezione = OLD_FUNCTION.AddParameter(cmd, "@codConfezione", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                isArticoloSingolo = OLD_FUNCTION.AddParameter(cmd, "@isArticoloSingolo", ParameterDirection.Output, True, SqlDbType.Bit, 1)
            End With
            cmd.ExecuteNonQuery()

            ' Both fields are reset before reading, so a NULL output leaves them empty instead of
            ' holding the previous scan's codes; for example, outputs X, NULL and True give
            ' article X, an empty package code and the result Articolo.
            _codArticoloByBarcode = ""
            _codConfezioneByBarcode = ""

            If Not IsDBNull(codeArticle.Value) Then
                _codArticoloByBarcode = CStr(codeArticle.Value)
            End If

            If Not IsDBNull(codeConfezione.Value) Then
                _codConfezioneByBarcode = CStr(codeConfezione.Value)
            End If

            If isArticoloSingolo.Value = True Then
                retObj = _Enumerazioni.ValueCallerToReturned.Articolo
                ' A Return inside Try still runs Finally, so the connection is released on this
                ' path too.
                Return retObj
            End If
            retObj = _Enumerazioni.ValueCallerToReturned.Confezione
            Return retObj

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        ' This line is reached only after an exception, when retObj holds the enum's default
        ' value, so the result is meaningful only when errCode is 0.
        Return retObj

    End Function

    ''' <summary>
    ''' Follows the barcode handler's flow, keyed by supplier code, but with no _txtDenominazione
    ''' check, and Nothing rather than an empty string marks a missing code.
    ''' </summary>
    Private Sub _txtCodFornitore_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtCodFornitore.KeyPress
        Try
            Dim errorCode As Int16 = 0
            If e.KeyChar = ControlChars.Cr Then
                e.Handled = True
                ' CheckTypeCodiceFornitore sets _codArticoloByFornitore and
                ' _codConfezioneByFornitore, or sets them to Nothing when the database returns
                ' NULL, before the checks below read them.
                Dim validCodForn As _Enumerazioni.ValueCallerToReturned = CheckTypeCodiceFornitore(_txtCodFornitore.Text, errorCode)
                Select Case errorCode
                    Case 0
                        'ARTICOLO SINGOLO
                        If validCodForn = _Enumerazioni.ValueCallerToReturned.Articolo Then
                            'POSSO INSERIRE UN NUOVO CODICE ASSOCIATO AL CODICE ARTICOLO
                            If Not IsNothing(_codArticoloByFornitore) Then
                                'ARTICOLO MANCA IN FORM, CERCATA IN DB OVVIAMENTE ESISTE
                                Me.Articolo = GetArticoloFromCode(_codArticoloByFornitore, errorCode)
                                Select Case errorCode
                                    Case 0
                                        _bnArtFornitore.Enabled = True
                                    Case Else
                                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                                End Select
                            Else
                                ' An article-type result with no article code shows an info
                                ' message rather than an error.
                                Msg.Info(Localizzazione._DG("00050550"), True, 0)
                            End If
                            'CONFEZIONE
                        ElseIf validCodForn = _Enumerazioni.ValueCallerToReturned.Confezione Then
                            ' When the package code is Nothing, no message is shown and the key
                            ' press ends there.
                            If Not IsNothing(_codConfezioneByFornitore) Then
                                Me.Articolo = GetArticoloFromCode(_codArticoloByFornitore, errorCode)
                                Select Case errorCode
                                    Case 0
                                        ' A code not found in the list gives -1 with errorCode
                                        ' still 0, so here the double-click handler is called with
                                        ' no row selected, whereas the barcode handler turns -1
                                        ' into an error.
                                        _lstConfezione.SelectedIndex = FindIndexOnListBox(_codConfezioneByFornitore, errorCode)
                                        Select Case errorCode
                                            Case 0
                                                _lstConfezione_DoubleClick(_lstConfezione, New System.EventArgs)
                                            Case Else
                                                Msg.Err(Localizzazione._DG("88880505"), True, 0)
                                        End Select
                                    Case Else
                                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                                End Select
                            End If
                        End If
                    Case Else
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                End Select
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Supplier-code counterpart of CheckTypeBarcode; it differs in that a NULL output sets the
    ''' matching field to Nothing instead of an empty string, and no reset happens before reading.
    ''' </summary>
    Private Function CheckTypeCodiceFornitore(ByVal codiceFornitore As String, ByRef errCode As Int16) As _Enumerazioni.ValueCallerToReturned
        Dim retObj As _Enumerazioni.ValueCallerToReturned
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            Dim codeArticle As SqlClient.SqlParameter = Nothing
            Dim codeConfezione As SqlClient.SqlParameter = Nothing
            Dim isArticoloSingolo As SqlClient.SqlParameter = Nothing

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_CONFEZIONI_BY_CODICE_FORNITORE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cmd, "@codeFornitore", ParameterDirection.Input, codiceFornitore, SqlDbType.NChar, 16)

                codeArticle = OLD_FUNCTION.AddParameter(cmd, "@codArticolo", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                codeConfezione = OLD_FUNCTION.AddParameter(cmd, "@codConfezione", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                isArticoloSingolo = OLD_FUNCTION.AddParameter(cmd, "@isArticoloSingolo", ParameterDirection.Output, True, SqlDbType.Bit, 1)
            End With
            cmd.ExecuteNonQuery()

            If Not IsDBNull(codeArticle.Value) Then
                _codArticoloByFornitore = CStr(codeArticle.Value)
            Else
                _codArticoloByFornitore = Nothing
            End If

            If Not IsDBNull(codeConfezione.Value) Then
                _codConfezioneByFornitore = CStr(codeConfezione.Value)
            Else
                _codConfezioneByFornitore = Nothing
            End If

            If isArticoloSingolo.Value = True Then
                retObj = _Enumerazioni.ValueCallerToReturned.Articolo
                Return retObj
            End If
            retObj = _Enumerazioni.ValueCallerToReturned.Confezione
            Return retObj

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return retObj

    End Function

    ''' <summary>
    ''' Finds the position of a package code among the rows of CONFEZIONI_TEMPORANEE in _ds,
    ''' returning -1 when the table is absent or no row matches; errCode becomes -1 only on an
    ''' exception.
    ''' </summary>
    Private Function FindIndexOnListBox(ByVal codiceConfezione As String, ByRef errCode As Int16) As Integer
        Dim retObj As Integer = -1

        Try

            If _ds.Tables.Contains("CONFEZIONI_TEMPORANEE") Then
                Dim i As Integer = 0
                For Each r As DataRow In _ds.Tables("CONFEZIONI_TEMPORANEE").Rows
                    ' The comparison is exact and case-sensitive on the string form of CODICE, so
                    ' padding or case differences make a row miss; for rows A, B, C searched for
                    ' B, row 0 misses and i becomes 1, then row 1 matches and 1 is returned.
                    If r("CODICE").ToString.Equals(codiceConfezione) Then
                        retObj = i
                        Exit For
                    End If
                    i = i + 1
                Next
            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

        Return retObj

    End Function

End Class
