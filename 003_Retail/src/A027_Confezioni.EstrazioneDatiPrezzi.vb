' Loads a pack (Confezione) by code from either the temporary or the regular pack table through
' stored procedures, and keeps the pack's purchase and sale prices in step with the quantity in
' the pack and with the discount and markup boxes. Pricing starts from a base price per side,
' _prezzoOldAcquisto and _prezzoOldVendita, set to quantity times the single article's unit price
' whenever a positive quantity is typed. Each discount or markup box then derives the shown price
' from that base, never from the price currently displayed. The form-level _qtaOld remembers the
' last quantity applied, which separates a direct discount edit from one replayed after a quantity
' change. Handlers that write into other boxes do so between RemoveEventTextBoxExcept and
' AddEventTextBoxExcept on the sender.
Imports System.Data.SqlClient
Imports Retail._Enumerazioni
Imports Retail._Strutture

Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

#Region "Estrazione dati"

    ''' <summary>
    ''' Reads the rows for the given code into a new Confezione over the shared _conn field, which
    ''' is opened here and passed to GestioneDB.KillConn in Finally whatever the outcome. The code
    ''' is parsed with Integer.Parse, so a non-numeric code throws inside the Try, is reported
    ''' through Msg.Err, and the untouched Confezione is returned. With no rows the result keeps its
    ''' default values; with several rows each row overwrites the previous one, so the last row
    ''' wins.
    ''' </summary>
    Private Function GetConfezioneTemporaneaByCode(ByVal code As String) As Confezione

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader

        ' Created before the Try so that something is always returned, even when the read fails
        ' after only some fields have been filled.
        Dim conf As New Confezione

        Try
            ' _conn is reused across calls: only a missing instance is replaced, and its
            ' connection string is set again before every Open.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            cmd = _conn.CreateCommand()

            With cmd
                .CommandText = "SP_SELECT_CONFEZIONETEMPORANEA_BYCODE"
                .CommandType = CommandType.StoredProcedure
            End With

            'definizione parametri
            'in input
            AddParameter(cmd, "@code", ParameterDirection.Input, Integer.Parse(code), SqlDbType.Int)


            'estrazione valore
            dr = cmd.ExecuteReader()

            While dr.Read()

                ' Codice is copied from the argument rather than read back, so it holds the string
                ' exactly as the caller passed it.
                conf.Codice = code
                conf.Denominazione = dr.Item("DENOMINAZIONE")
                conf.CodiceConfezioneFornitore = dr.Item("CODCONFFORNITORE")
                conf.Scontoacq = dr.Item("SCONTOACQ")
                conf.Maggiorazioneacq = dr.Item("MAGGIORAZIONEACQ")
                conf.AliqScontoacq = dr.Item("ALIQSCONTOACQ")
                conf.AliqMaggiorazioneacq = dr.Item("ALIQMAGGIORAZIONEACQ")
                conf.PrezzoVen = dr.Item("PREZZOVEND")
                conf.Prezzoacq = dr.Item("PREZZOACQ")
                conf.Scontoven = dr.Item("SCONTOVEN")
                conf.Maggiorazioneven = dr.Item("MAGGIORAZIONEVEN")
                conf.AliqScontoven = dr.Item("ALIQSCONTOVEN")
                conf.AliqMaggiorazioneven = dr.Item("ALIQMAGGIORAZIONEVEN")
                conf.fornitore = dr.Item("DENOMINAZIONEFORNITORE")
                conf.Quantita = dr.Item("QUANTITA")
                conf.CodiceBarre = dr.Item("CODICEABARRE")
                conf.QuantitaConfezioni = dr.Item("CONFEZIONI")
                conf.Valorescmagacq = dr.Item("VALORESCONTOMAGGACQ")
                conf.Valorescmagven = dr.Item("VALORESCONTOMAGGVEND")
                conf.isdefault = dr.Item("ISDEFAULT")

            End While

            dr.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return conf

    End Function

    ''' <summary>
    ''' Follows the same pattern as GetConfezioneTemporaneaByCode against the regular pack table,
    ''' with two differences. The code goes to the procedure as a 16-character NChar rather than an
    ''' integer, so codes containing letters are accepted here. The supplier name is not read from
    ''' the result; it is looked up for each row through GetFornitoreByCode.
    ''' </summary>
    Private Function GetConfezioneByCode(ByVal code As String) As Confezione

        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader

        Dim conf As New Confezione

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            cmd = _conn.CreateCommand()

            With cmd
                .CommandText = "SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI"
                .CommandType = CommandType.StoredProcedure
            End With

            'definizione parametri
            'in input
            AddParameter(cmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)

            'estrazione valore
            dr = cmd.ExecuteReader()

            While dr.Read()

                conf.Codice = code
                conf.Denominazione = dr.Item("DENOMINAZIONE")
                conf.CodiceConfezioneFornitore = dr.Item("CODCONFFORNITORE")
                conf.Scontoacq = dr.Item("SCONTO")
                conf.Maggiorazioneacq = dr.Item("MAGGIORAZIONE")
                conf.AliqScontoacq = dr.Item("ALIQSCONTO")
                conf.AliqMaggiorazioneacq = dr.Item("ALIQMAGGIORAZIONE")
                conf.PrezzoVen = dr.Item("PREZZOVENDITA")
                conf.Prezzoacq = dr.Item("PREZZO")
                conf.Scontoven = dr.Item("SCONTO")
                conf.Maggiorazioneven = dr.Item("MAGGIORAZIONE")
                conf.AliqScontoven = dr.Item("ALIQSCONTO")
                conf.AliqMaggiorazioneven = dr.Item("ALIQMAGGIORAZIONE")
                ' GetFornitoreByCode opens its own local connection, so this nested call runs
                ' while dr is still open on _conn without sharing it. Each row read costs one
                ' extra round trip.
                conf.fornitore = GetFornitoreByCode(dr.Item("CODFORNITORE"))
                conf.Quantita = dr.Item("QUANTITA")
                conf.CodiceBarre = dr.Item("CODICEABARRE")
                conf.QuantitaConfezioni = dr.Item("CONFEZIONI")
                conf.Valorescmagacq = dr.Item("VALORESCMAGG")
                conf.Valorescmagven = dr.Item("VALORESCMAGGVEN")
                conf.isdefault = dr.Item("ISDEFAULT")

            End While

            dr.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return conf

    End Function

    Private Function GetFornitoreByCode(ByVal code As String) As String
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim newCommand As SqlClient.SqlCommand = Nothing
        ' Created up front so that the Return below can read .Value even when the Try fails before
        ' the output parameter is added.
        Dim sqlpar_Out As New SqlParameter

        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If

            With conn
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With

            newCommand = conn.CreateCommand()

            With newCommand
                .CommandText = "SP_SELECT_FORNITORE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
            End With

            'definizione parametri
            'in input
            AddParameter(newCommand, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 0)
            'in output
            sqlpar_Out = AddParameter(newCommand, "@value", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

            ' Only the output parameter carries the result; no rows are read.
            newCommand.ExecuteNonQuery()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return Convert.ToString(sqlpar_Out.Value)

    End Function

#End Region

#Region "Handle Events"

    ''' <summary>
    ''' In Insert mode every key release in the quantity box rebuilds the supplier pack code from
    ''' the single article's supplier code through CreateCodConfFornitore. The TextChanged handler
    ''' below does the same, so the code also follows quantities that are set without typing.
    ''' </summary>
    Private Sub _txtQtaInConfezione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtQtaInConfezione.KeyUp
        Try
            If _modConfezioni = ModalityConfezioni.Insert Then
                WriteTextValue(_txtCodConfFornitore, CreateCodConfFornitore(_artSingolo.CodArtFornitore))
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reacts to a new quantity in the pack and ignores non-numeric text. A zero resets every
    ''' price, discount, markup, discount-value and stock box to "0". A positive value rebuilds the
    ''' base prices and replays the active adjustments. A negative value changes no prices and only
    ''' regenerates the supplier code in Insert mode.
    ''' </summary>
    Private Sub _txtQtaInConfezione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtQtaInConfezione.TextChanged
        Try

            If IsNumeric(_txtQtaInConfezione.Text) Then

                If Double.Parse(_txtQtaInConfezione.Text) = 0 Then
                    RemoveEventTextBoxExcept(sender)
                    _txtScontoAcquisto.Text = "0"
                    _txtAliqScontoAcquisto.Text = "0"
                    _txtMaggAcquisto.Text = "0"
                    _txtAliqMaggAcquisto.Text = "0"
                    _txtScontoVendita.Text = "0"
                    _txtAliqScontoVendita.Text = "0"
                    _txtMaggVendita.Text = "0"
                    _txtAliqMaggVendita.Text = "0"
                    _txtPrezzoAcquisto.Text = "0"
                    _txtPrezzoVendita.Text = "0"
                    _txtValScontoMaggAcquisto.Text = "0"
                    _txtValScontoMaggVendita.Text = "0"
                    _txtGiacenza.Text = "0"
                    ' With _qtaOld at 0, the next positive quantity always counts as a change, so
                    ' the adjustments replayed for it leave the value boxes alone.
                    _qtaOld = 0
                    AddEventTextBoxExcept(sender)
                ElseIf Double.Parse(_txtQtaInConfezione.Text) > 0 Then
                    ' Base prices are quantity times the article's unit price. For example, a
                    ' quantity of 6 with a unit purchase price of 2.5 gives _prezzoOldAcquisto =
                    ' 15, and 15 is shown in the purchase price box before any discount is
                    ' replayed.
                    _prezzoOldAcquisto = Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoAcquisto
                    _prezzoOldVendita = Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoVendita
                    WriteTextValue(_txtPrezzoAcquisto, (Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoAcquisto).ToString)
                    WriteTextValue(_txtPrezzoVendita, (Double.Parse(_txtQtaInConfezione.Text) * _artSingolo.PrezzoVendita).ToString)
                    ' Every TextBox in _gbGestScontistica whose text is not exactly "0" is
                    ' replayed through ScontiMaggiorazioni_TextChanged, so the active discount or
                    ' markup is applied to the new base. A text such as "0.0" is not equal to "0",
                    ' so it is replayed too.
                    For Each ctrl As Control In _gbGestScontistica.Controls
                        If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") AndAlso Not ctrl.Text.Equals("0") Then
                            ScontiMaggiorazioni_TextChanged(ctrl, New System.EventArgs)
                        End If
                    Next
                    ' _qtaOld is updated only after the replay. While the replay runs, a changed
                    ' quantity differs from _qtaOld, so UpdatePrezzoAcquistoOrVendita leaves the
                    ' discount-value boxes as they were.
                    _qtaOld = Double.Parse(_txtQtaInConfezione.Text)
                End If

                If _modConfezioni = ModalityConfezioni.Insert Then
                    WriteTextValue(_txtCodConfFornitore, CreateCodConfFornitore(_artSingolo.CodArtFornitore))
                End If

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Shared handler for the four purchase and four sale discount and markup boxes. It acts only
    ''' when the sender holds a number and CheckIsEmpty and CheckIsNotNumeric both return False. It
    ''' then zeroes the sibling boxes on the same side and recomputes that side's price, with every
    ''' write made between the event Remove and Add calls.
    ''' </summary>
    Private Sub ScontiMaggiorazioni_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtScontoAcquisto.TextChanged, _txtAliqScontoAcquisto.TextChanged, _txtMaggAcquisto.TextChanged, _txtAliqMaggAcquisto.TextChanged, _txtScontoVendita.TextChanged, _txtAliqScontoVendita.TextChanged, _txtMaggVendita.TextChanged, _txtAliqMaggVendita.TextChanged
        Try

            If IsNumeric(DirectCast(sender, TextBox).Text) AndAlso Not CheckIsEmpty() AndAlso Not CheckIsNotNumeric() Then
                RemoveEventTextBoxExcept(sender)
                ClearOtherTextBoxExcept(sender)
                UpdatePrezzoAcquistoOrVendita(sender)
                AddEventTextBoxExcept(sender)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps at most one adjustment per side non-zero. Editing any of the four purchase boxes sets
    ''' the other three purchase boxes to "0", and the four sale boxes work the same way, without
    ''' touching the purchase side. A sender that is not a TextBox, or whose Name matches none of
    ''' the eight cases, changes nothing. Because matching uses the control's Name string, renaming
    ''' a box in the designer makes its case stop matching.
    ''' </summary>
    Private Sub ClearOtherTextBoxExcept(ByVal textBox As Object)
        Try
            If textBox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                Select Case DirectCast(textBox, TextBox).Name
                    Case "_txtScontoAcquisto"
                        _txtAliqScontoAcquisto.Text = "0"
                        _txtMaggAcquisto.Text = "0"
                        _txtAliqMaggAcquisto.Text = "0"
                    Case "_txtAliqScontoAcquisto"
                        _txtScontoAcquisto.Text = "0"
                        _txtMaggAcquisto.Text = "0"
                        _txtAliqMaggAcquisto.Text = "0"
                    Case "_txtMaggAcquisto"
                        _txtAliqScontoAcquisto.Text = "0"
                        _txtScontoAcquisto.Text = "0"
                        _txtAliqMaggAcquisto.Text = "0"
                    Case "_txtAliqMaggAcquisto"
                        _txtAliqScontoAcquisto.Text = "0"
                        _txtMaggAcquisto.Text = "0"
                        _txtScontoAcquisto.Text = "0"
                    Case "_txtScontoVendita"
                        _txtAliqScontoVendita.Text = "0"
                        _txtMaggVendita.Text = "0"
                        _txtAliqMaggVendita.Text = "0"
                    Case "_txtAliqScontoVendita"
                        _txtScontoVendita.Text = "0"
                        _txtMaggVendita.Text = "0"
                        _txtAliqMaggVendita.Text = "0"
                    Case "_txtMaggVendita"
                        _txtAliqScontoVendita.Text = "0"
                        _txtScontoVendita.Text = "0"
                        _txtAliqMaggVendita.Text = "0"
                    Case "_txtAliqMaggVendita"
                        _txtAliqScontoVendita.Text = "0"
                        _txtMaggVendita.Text = "0"
                        _txtScontoVendita.Text = "0"
                End Select
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the new price from the side's base price, not from the price shown, so successive
    ''' edits do not compound. Sconto and Magg boxes hold amounts, while Aliq boxes hold
    ''' percentages. With a base of 15: Sconto 2 gives 13, AliqSconto 10 gives 15 - 1.5 = 13.5, Magg
    ''' 3 gives 18, and AliqMagg 20 gives 18. Each result passes through stdRND before it is shown.
    ''' </summary>
    Private Sub UpdatePrezzoAcquistoOrVendita(ByVal sender As Object)
        Try
            Dim valorePrezzo As Double = 0

            ' A sender that is not a TextBox makes DirectCast throw, and the error is reported
            ' through Msg.Err. An unmatched Name leaves valorePrezzo unused and writes nothing.
            Select Case DirectCast(sender, TextBox).Name
                Case "_txtScontoAcquisto"
                    valorePrezzo = stdRND(_prezzoOldAcquisto - Double.Parse(_txtScontoAcquisto.Text))
                    ' The value box is rewritten only when the quantity equals _qtaOld, which
                    ' means a direct edit rather than a replay. It holds base minus the stdRND
                    ' result for discounts, and the stdRND result minus base for markups; from the
                    ' example above, AliqSconto 10 writes 1.5.
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, (_prezzoOldAcquisto - valorePrezzo).ToString)
                    End If
                    _txtPrezzoAcquisto.Text = CStr(valorePrezzo)
                Case "_txtAliqScontoAcquisto"
                    valorePrezzo = stdRND(_prezzoOldAcquisto - (_prezzoOldAcquisto * Double.Parse(_txtAliqScontoAcquisto.Text)) / 100)
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, (_prezzoOldAcquisto - valorePrezzo).ToString)
                    End If
                    _txtPrezzoAcquisto.Text = CStr(valorePrezzo)
                Case "_txtMaggAcquisto"
                    valorePrezzo = stdRND(_prezzoOldAcquisto + Double.Parse(_txtMaggAcquisto.Text))
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, (valorePrezzo - _prezzoOldAcquisto).ToString)
                    End If
                    _txtPrezzoAcquisto.Text = CStr(valorePrezzo)
                Case "_txtAliqMaggAcquisto"
                    valorePrezzo = stdRND(_prezzoOldAcquisto + (_prezzoOldAcquisto * Double.Parse(_txtAliqMaggAcquisto.Text)) / 100)
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggAcquisto, (valorePrezzo - _prezzoOldAcquisto).ToString)
                    End If
                    _txtPrezzoAcquisto.Text = CStr(valorePrezzo)

                ' The sale cases mirror the purchase cases above, using _prezzoOldVendita as the
                ' base and writing to _txtValScontoMaggVendita and _txtPrezzoVendita.
                Case "_txtScontoVendita"
                    valorePrezzo = stdRND(_prezzoOldVendita - Double.Parse(_txtScontoVendita.Text))
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, (_prezzoOldVendita - valorePrezzo).ToString)
                    End If
                    _txtPrezzoVendita.Text = CStr(valorePrezzo)
                Case "_txtAliqScontoVendita"
                    valorePrezzo = stdRND(_prezzoOldVendita - (_prezzoOldVendita * Double.Parse(_txtAliqScontoVendita.Text)) / 100)
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, (_prezzoOldVendita - valorePrezzo).ToString)
                    End If
                    _txtPrezzoVendita.Text = CStr(valorePrezzo)
                Case "_txtMaggVendita"
                    valorePrezzo = stdRND(_prezzoOldVendita + Double.Parse(_txtMaggVendita.Text))
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, (valorePrezzo - _prezzoOldVendita).ToString)
                    End If
                    _txtPrezzoVendita.Text = CStr(valorePrezzo)
                Case "_txtAliqMaggVendita"
                    valorePrezzo = stdRND(_prezzoOldVendita + (_prezzoOldVendita * Double.Parse(_txtAliqMaggVendita.Text)) / 100)
                    If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                        WriteTextValue(_txtValScontoMaggVendita, (valorePrezzo - _prezzoOldVendita).ToString)
                    End If
                    _txtPrezzoVendita.Text = CStr(valorePrezzo)
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the reverse direction: an edit of the purchase or sale price is passed to
    ''' UpdateScontoOrMaggiorazione. It uses the same numeric and CheckIsEmpty/CheckIsNotNumeric
    ''' guard, and runs between the Remove and Add event calls on the sender.
    ''' </summary>
    Private Sub Prezzo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtPrezzoAcquisto.TextChanged, _txtPrezzoVendita.TextChanged
        Try

            If IsNumeric(DirectCast(sender, TextBox).Text) AndAlso Not CheckIsEmpty() AndAlso Not CheckIsNotNumeric() Then
                RemoveEventTextBoxExcept(sender)
                UpdateScontoOrMaggiorazione(sender)
                AddEventTextBoxExcept(sender)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
