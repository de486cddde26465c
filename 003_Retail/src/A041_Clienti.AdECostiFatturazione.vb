' Validates the client form against the patterns that electronic invoicing requires, and manages
' the billing-cost product linked to a client through stored procedures. ADE_isOK runs its checks
' in a fixed order and returns the first error message it finds, or an empty string when every
' check passes. Each pattern check goes through ADE_IsValid, with patterns looked up by key in
' _VG_ADE_dictOfRegex. For billing costs, ListaCostiFatturazione loads the products and
' GestioneComboCostoFatturazione binds them to the combo, adding a "NOCODE" placeholder when
' needed. returnCostoFatturazione reads the client's current product, GestioneCostiFatturazione
' writes or removes it on a command and transaction the caller supplies, and the remove button
' chains removal with a combo rebuild. The checkbox handler uses noAdEPagamenti to decide which of
' two payment combos is visible.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports System.Drawing.Printing

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controllo sui campi, per spedizione Fatturazione Elettronica
    ''' </summary>
    ''' <returns>Testo con errore riscontrato, stringa vuota altrimenti</returns>
    Private Function ADE_isOK() As String
        Try
            ' _Nazione_Italia is true when _artCliente returns a value below 2 for the selected
            ' nation code, and it steers which name fields are required below.
            Dim _Nazione_Italia As Boolean = (Me._artCliente(Me._NEWADD_cbeNazione.A_CODICE) < 2)
            ' determino quali sono i campi necessari obbligatori da controllare e/o modificare, per Denominazione o Cognome e Nome:
            If Me._NEWADD_txtCodDestinatario.Text.Trim.Length < 7 Then
                ' With a Codice Destinatario shorter than 7 trimmed characters (for example empty
                ' or five characters), filling Denominazione is enough, or else both Cognome and
                ' Nome must be filled; Cognome or Nome alone fails.
                If Me._txtDenominazione.Text.Trim = String.Empty AndAlso (Me._txtCognome.Text.Trim = String.Empty OrElse Me._txtNome.Text.Trim = String.Empty) Then
                    Return "Denominazione o Cognome - Nome non corretti."
                End If
            Else
                ' With a code of 7 or more characters, Denominazione alone is required when
                ' _Nazione_Italia is false or the association box is checked. Otherwise Cognome
                ' and Nome are both required, and each is reported separately.
                If Not _Nazione_Italia Then
                    If Me._txtDenominazione.Text.Trim = String.Empty Then
                        Return "Denominazione non corretta."
                    End If
                Else
                    If Me._chkAssociazione.Checked Then
                        If Me._txtDenominazione.Text.Trim = String.Empty Then
                            Return "Denominazione non corretta."
                        End If
                    Else
                        If Me._txtCognome.Text.Trim = String.Empty Then
                            Return "Cognome non corretto."
                        End If
                        If Me._txtNome.Text.Trim = String.Empty Then
                            Return "Nome non corretto."
                        End If
                    End If
                End If
            End If
            ' Controllo caratteri accettati in Denominazione e Nome/Cognome
            If (Me._NEWADD_txtCodDestinatario.Text.Trim.Length < 7) Then
                ' On the short-code path the error is returned only when Denominazione fails
                ' String80LatinType and at least one of Cognome or Nome fails String60LatinType. A
                ' valid Denominazione alone, or a valid Cognome plus Nome, therefore passes.
                If Not ADE_IsValid(Me._txtDenominazione.Text, _VG_ADE_dictOfRegex.Item("String80LatinType")) AndAlso (Not ADE_IsValid(Me._txtCognome.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) OrElse Not ADE_IsValid(Me._txtNome.Text, _VG_ADE_dictOfRegex.Item("String60LatinType"))) Then
                    Return "Denominazione o Cognome - Nome non corretti."
                End If
            Else
                ' Here a nation code other than "IT" also selects the Denominazione pattern check,
                ' even when _Nazione_Italia is true.
                If (Not _Nazione_Italia) OrElse Me._chkAssociazione.Checked OrElse (Me._NEWADD_cbeNazione.A_CODICE <> "IT") Then
                    If Not ADE_IsValid(Me._txtDenominazione.Text, _VG_ADE_dictOfRegex.Item("String80LatinType")) Then
                        Return "Denominazione non corretta."
                    End If
                Else
                    If Not ADE_IsValid(Me._txtCognome.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                        Return "Cognome non corretto."
                    End If
                    If Not ADE_IsValid(Me._txtNome.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                        Return "Nome non corretto."
                    End If
                End If
            End If


            'Indirizzo - Via, comune, cap, prov (non vuoti):
            If Not ADE_IsValid(Me._txtVia.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                ' Address fields are validated on every path, whatever the Codice Destinatario
                ' length, and each failure returns at once, so only the first error reaches the
                ' user.
                Return "Via non corretto."
            End If
            If Not ADE_IsValid(Me._txt_comune.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                Return "comune non corretto."
            End If
            ' CAP and province use their own patterns rather than the generic String60LatinType
            ' used for street and town.
            If Not ADE_IsValid(Me._txt_cap.Text, _VG_ADE_dictOfRegex.Item("CAPType")) Then
                Return "cap non corretto."
            End If
            If Not ADE_IsValid(Me._txt_prov.Text, _VG_ADE_dictOfRegex.Item("ProvinciaType")) Then
                Return "Prov non corretta."
            End If
            'Num. Civico destinatario:
            If Me._NEWADD_txtCodDestinatario.Text.Trim.Length >= 7 Then
                'Codice Destinatario
                If Not ADE_IsValid(Me._NEWADD_txtCodDestinatario.Text, _VG_ADE_dictOfRegex.Item("CodiceDestinatarioType")) Then
                    ' The Codice Destinatario pattern is applied only when the code has 7 or more
                    ' trimmed characters; shorter codes skip it along with the civic number.
                    Return "CodDestinatario non corretto."
                End If

                ' The civic number is optional and an empty box skips the pattern, but the test is
                ' on untrimmed text, so a box holding only spaces is still matched against
                ' NumeroCivicoType.
                If Not Me._NEWADD_txtN.Text = String.Empty AndAlso Not ADE_IsValid(Me._NEWADD_txtN.Text, _VG_ADE_dictOfRegex.Item("NumeroCivicoType")) Then
                    Return "Num. Civico non corretto."
                End If
            End If
            'Indirizzo - Stabile Org.:
            If Me._chkSTAORG.Checked Then
                ' Stable-organisation address fields are validated only when _chkSTAORG is
                ' checked, with the same patterns as the main address, and their civic number
                ' stays optional.
                If Not ADE_IsValid(Me._STAORG_txtVia.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                    Return "Stabile Org. Via non corretta."
                End If
                If Not ADE_IsValid(Me._STAORG_txt_comune.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                    Return "Stabile Org. comune non corretto."
                End If
                If Not ADE_IsValid(Me._STAORG_txt_cap.Text, _VG_ADE_dictOfRegex.Item("CAPType")) Then
                    Return "Stabile Org. cap non corretto."
                End If
                If Not ADE_IsValid(Me._STAORG_txt_prov.Text, _VG_ADE_dictOfRegex.Item("ProvinciaType")) Then
                    Return "Stabile Org. Prov non corretta."
                End If
                'Num. Civico stabile organizzazione
                If Not Me._STAORG_txtN.Text = String.Empty AndAlso Not ADE_IsValid(Me._STAORG_txtN.Text, _VG_ADE_dictOfRegex.Item("NumeroCivicoType")) Then
                    Return "Stabile Org. Num. Civico non corretto."
                End If
            End If


            'Rapp. fiscale:
            If Me._chkRAPFIS.Checked Then

                ' First pass on the representative's Id code: with country "IT" and
                ' _VG_ADE_forzaControlloPIVA set, it must match the Piva pattern; in every other
                ' case it only has to be non-blank.
                If Me._RAPFIS_cbePaeseAssegnante.A_CODICE = "IT" Then
                    If _VG_ADE_forzaControlloPIVA Then
                        If Not ADE_IsValid(Me._RAPFIS_txtIdCodice.Text, _VG_ADE_dictOfRegex.Item("Piva")) Then
                            Return "Rapr. Fiscale Partita IVA / Id Codice non corretto."
                        End If
                    Else
                        If Me._RAPFIS_txtIdCodice.Text.Trim = String.Empty Then
                            Return "Rapr. Fiscale Partita IVA / Id Codice non corretto."
                        End If
                    End If
                Else
                    If Me._RAPFIS_txtIdCodice.Text.Trim = String.Empty Then
                        Return "Rapr. Fiscale Partita IVA / Id Codice non corretto."
                    End If
                End If

                If Me._RAPFIS_cbePaeseAssegnante.A_CODICE = "IT" Then
                    If _VG_ADE_forzaControlloPIVA Then
                        ' With the forced check, execution reaches this point only after the Id
                        ' code matched Piva in the first pass, so Denominazione is the field
                        ' validated here. For "IT" without the forced check, no name field is
                        ' validated.
                        If ADE_IsValid(Me._RAPFIS_txtIdCodice.Text, _VG_ADE_dictOfRegex.Item("Piva")) Then
                            If Not ADE_IsValid(Me._RAPFIS_txtDenominazione.Text, _VG_ADE_dictOfRegex.Item("String80LatinType")) Then
                                Return "Rapr. Fiscale Denominazione non corretta."
                            End If
                        Else
                            If Not ADE_IsValid(Me._RAPFIS_txtCognome.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                                Return "Rapr. Fiscale Cognome non corretto."
                            End If
                            If Not ADE_IsValid(Me._RAPFIS_txtNome.Text, _VG_ADE_dictOfRegex.Item("String60LatinType")) Then
                                Return "Rapr. Fiscale Nome non corretto."
                            End If
                        End If
                    End If
                Else
                    ' For countries other than "IT", these four tests together accept only two
                    ' shapes: Denominazione alone, or Nome and Cognome together with no
                    ' Denominazione. For example, an empty Denominazione with Nome filled and
                    ' Cognome empty fails at the last test.
                    If (Me._RAPFIS_txtDenominazione.Text.Trim <> String.Empty AndAlso Me._RAPFIS_txtNome.Text.Trim <> String.Empty) And (Me._RAPFIS_txtCognome.Text.Trim <> String.Empty) Then
                        Return "Rapr. Fiscale Denominazione/Nome - Cognome non corretto per Paese diverso da IT."
                    End If
                    ' Not binds tighter than And, so this fires when Denominazione, Nome and
                    ' Cognome are all blank.
                    If Not (Me._RAPFIS_txtDenominazione.Text.Trim <> String.Empty OrElse Me._RAPFIS_txtNome.Text.Trim <> String.Empty) And (Me._RAPFIS_txtCognome.Text.Trim = String.Empty) Then
                        Return "Rapr. Fiscale Denominazione/Nome - Cognome non corretto per Paese diverso da IT."
                    End If
                    ' Rejects Denominazione combined with either personal name field.
                    If (Me._RAPFIS_txtDenominazione.Text.Trim <> String.Empty AndAlso (Me._RAPFIS_txtNome.Text.Trim <> String.Empty OrElse Me._RAPFIS_txtCognome.Text.Trim <> String.Empty)) Then
                        Return "Rapr. Fiscale Denominazione/Nome - Cognome non corretto per Paese diverso da IT."
                    End If
                    If Me._RAPFIS_txtDenominazione.Text.Trim = String.Empty Then
                        If (Me._RAPFIS_txtNome.Text.Trim <> String.Empty AndAlso Me._RAPFIS_txtCognome.Text.Trim = String.Empty) OrElse (Me._RAPFIS_txtNome.Text.Trim = String.Empty AndAlso Me._RAPFIS_txtCognome.Text.Trim <> String.Empty) Then
                            Return "Rapr. Fiscale Denominazione/Nome - Cognome non corretto per Paese diverso da IT."
                        End If
                    End If
                End If
            End If

            ' _txtFax holds the PEC address. Like the ordinary mail below it is optional, and when
            ' present its untrimmed length must be 7 to 256 characters before the Mail pattern is
            ' tried.
            If Me._txtFax.Text <> String.Empty Then
                'Controllo su lunghezza Mail PEC
                If Me._txtFax.Text.Length < 7 OrElse Me._txtFax.Text.Length > 256 Then
                    Return "Lunghezza indirizzo Mail PEC non valido, eliminare eventuali spazi presenti"
                    'Controllo su validazione formato Mail
                ElseIf Not ADE_IsValid(Me._txtFax.Text, _VG_ADE_dictOfRegex.Item("Mail")) Then
                    Return "Formato indirizzo Mail PEC non valido, eliminare eventuali spazi presenti"
                End If
            End If

            If Me._txtMail.Text <> String.Empty Then
                'Controllo su lunghezza Mail
                If Me._txtMail.Text.Length < 7 OrElse Me._txtMail.Text.Length > 256 Then
                    Return "Lunghezza indirizzo Mail non valido, eliminare eventuali spazi presenti"
                    'Controllo su validazione formato Mail
                ElseIf Not ADE_IsValid(Me._txtMail.Text, _VG_ADE_dictOfRegex.Item("Mail")) Then
                    Return "Formato indirizzo Mail non valido, eliminare eventuali spazi presenti"
                End If
            End If

            ' An empty string is the success result; any other value is the message to show.
            Return String.Empty
        Catch ex As Exception
            ' Any exception, including one raised by Regex.IsMatch inside ADE_IsValid, is logged
            ' and turned into a generic message, so callers still get a non-empty string meaning
            ' failure.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return "Errore nel controllo campi del cliente, contattare assistenza."
        End Try
    End Function


    ''' <summary>
    ''' Controllo del pattern sull'elemento passato
    ''' </summary>
    ''' <param name="value">Input da controllare</param>
    ''' <param name="pattern">Pattern di input richiesto da AdE</param>
    Private Function ADE_IsValid(ByRef value As String, ByVal pattern As String) As Boolean
        Try
            ' Regex.IsMatch succeeds if the pattern matches anywhere in value, unless the pattern
            ' itself is anchored. Value is not changed despite ByRef. A null value or a malformed
            ' pattern throws, and the exception goes back to the caller's handler.
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub _chkSoggettoNonObbligato_CheckedChanged(sender As Object, e As EventArgs) Handles _chkSoggettoNonObbligato.CheckedChanged
        Try
            ' Both payment combos are hidden first and exactly one is shown again, so after the
            ' handler only the combo chosen by noAdEPagamenti is visible.
            Me._cmbPagamenti.Visible = False
            Me._NEWADD_cmbModalita.Visible = False
            'evidenzio la combo corrente
            If noAdEPagamenti() Then
                Me._cmbPagamenti.Visible = True
            Else
                Me._NEWADD_cmbModalita.Visible = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function noAdEPagamenti() As Boolean
        Try
            ' Returns True only when the global _VG_ModalityPagamenti_NoAdE_Enabled switch is on
            ' and the non-obliged-subject box is checked. Any failure falls back to False, which
            ' shows _NEWADD_cmbModalita.
            If _VG_ModalityPagamenti_NoAdE_Enabled AndAlso Me._chkSoggettoNonObbligato.Checked Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Se elimina a true sto togliendo un costo cliente
    Private Function GestioneCostiFatturazione(ByRef pCmd As SqlClient.SqlCommand, ByRef trans As SqlClient.SqlTransaction, Optional elimina As Boolean = False) As Boolean
        Try
            ' A missing combo selection or client code becomes an empty string rather than
            ' Nothing. The selected value is sent as is, so the "NOCODE" placeholder can reach the
            ' procedure.
            Dim p_prodotto As String = String.Empty
            If Not IsNothing(Me._cmbCostoFatturazione.SelectedValue) Then
                p_prodotto = Me._cmbCostoFatturazione.SelectedValue.ToString
            End If
            Dim p_cliente As String = String.Empty
            If Not IsNothing(Me._codCliente) Then
                p_cliente = Me._codCliente
            End If

            With pCmd
                ' Parameters are cleared because the caller's command may still carry parameters
                ' from an earlier call. The command runs on the caller's connection and
                ' transaction, which may be Nothing, as with the remove button.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_CLIENTI_GESTIONE_COSTI_FATTURAZIONE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@codcliente", ParameterDirection.Input, p_cliente, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codProdotto", ParameterDirection.Input, p_prodotto, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@elimina", ParameterDirection.Input, elimina, SqlDbType.Bit, 0)

                Dim _par_Esito As SqlClient.SqlParameter
                ' The procedure reports its outcome through the @esito bit, and a false value is
                ' turned into an exception so it takes the same error path as a database failure.
                _par_Esito = AddParameter(pCmd, "@esito", ParameterDirection.Output, False, SqlDbType.Bit, 0)
                .ExecuteNonQuery()

                If Not CBool(_par_Esito.Value) Then
                    Throw New Exception("Errore nella gestione del costo di fatturazione")
                End If
            End With
            Return True
        Catch ex As Exception
            ' Errors are shown to the user here and reported only as False. Nothing is rolled back
            ' in this method, which leaves the transaction to its owner.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function

    Private Function returnCostoFatturazione() As String
        Dim rtn As String = String.Empty
        Try
            ' Uses its own connection with no transaction to read the client's current
            ' billing-cost product from the output parameter.
            Using CN As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Dim Pars(1) As SqlClient.SqlParameter
                Pars(0) = GestioneDB.GetPar__IN("@CODCLIENTE", _codCliente, SqlDbType.NChar, 16)
                Pars(1) = GestioneDB.GetPar_OUT("@CODPRODOTTO", "", SqlDbType.NChar, 16)
                GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_CLIENTI_RETURN_COSTI_FATTURAZIONE", Pars, 0)
                rtn = CType(Pars(1).Value, String)
                ' A blank result maps to "NOCODE", the same value as the placeholder row in
                ' GestioneComboCostoFatturazione. Only this test trims; the returned code itself
                ' is not trimmed.
                If rtn.Trim = "" Then
                    rtn = "NOCODE"
                End If
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        ' After an error the message has already been shown and no "NOCODE" mapping has been
        ' applied.
        Return rtn
    End Function

    Private Sub GestioneComboCostoFatturazione(Optional selectedValue As String = "NOCODE")
        Try
            Dim dt As DataTable = ListaCostiFatturazione()


            ' The placeholder row is added only when "NOCODE" is to be selected. The two-value
            ' array fills the table's first two columns in order, so the placeholder matches the
            ' CODICE ValueMember only if CODICE is the first column.
            If selectedValue = "NOCODE" Then
                dt.Rows.Add(New Object() {"NOCODE", "Selezionare un prodotto...."})
            End If

            With Me._cmbCostoFatturazione
                ' Setting DisplayMember and ValueMember before SelectedValue lets the selection be
                ' resolved against the CODICE column of the bound table.
                .DataSource = New BindingSource(dt, Nothing)
                .DisplayMember = dt.Columns("DENOMINAZIONE").ToString
                .ValueMember = dt.Columns("CODICE").ToString
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function ListaCostiFatturazione() As DataTable
        Dim tTable As New DataTable("T")
        Try
            Using CN As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                Dim pars(0) As SqlClient.SqlParameter
                pars(0) = GestioneDB.GetPar__IN("@KEYAZ", String.Empty, SqlDbType.NChar, 3)
                GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_SELECT_ARTICOLI_SINGOLI", pars, tTable)
            End Using
        Catch ex As Exception
            ' On failure the message is shown and the table's rows are cleared, so callers receive
            ' an empty list instead of an exception.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            tTable.Clear()
        End Try
        Return tTable
    End Function

    Private Sub _btnRimuoviCostoFatturazione_Click(sender As Object, e As EventArgs) Handles _btnRimuoviCostoFatturazione.Click
        Try
            Using CN As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                CN.Open()
                ' Removal runs without a transaction on a freshly created command. Only on success
                ' is the combo rebuilt with the "NOCODE" placeholder selected; otherwise the
                ' current selection stays and GestioneCostiFatturazione has already shown the
                ' error.
                If GestioneCostiFatturazione(CN.CreateCommand, Nothing, True) Then
                    GestioneComboCostoFatturazione()
                End If
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
End Class
