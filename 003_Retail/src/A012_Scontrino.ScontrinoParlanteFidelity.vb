' Collects and stores the customer's VAT number or fiscal code for a "parlante" receipt, manages
' the fidelity card attached to the current account, changes that account's price list and sends a
' document to the fiscal printer by document type. Most methods work on the account at
' _matriceConti(_idCA) and finish with FillConto(_idCA, False) when they change its totals or
' prices. impostaPagamentoFidelityInScontrino fills the fidelity members and rimuoviFidelity
' resets them. datiFidelity and movimentoFidelity share the _conn field and release it in their
' Finally blocks. Stored-procedure errors are traced through GestioneErrori and usually shown with
' Msg.Err.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Dichiarazioni"
#End Region

    ''' <summary>
    ''' Asks the operator for a VAT number or fiscal code on the keyboard dialog, writes an accepted
    ''' value into _txtPiva or _txtCodFisc, then applies it with SetClienteGenerico. Which branch
    ''' runs depends on which of the two fields are already filled.
    ''' </summary>
    Public Sub CTRLREMOTO_ScontrinoParlante()
        Try
            Me._txtCodFisc.Visible = True
            Me._txtTextCodFisc.Visible = True
            Me._txtPiva.Visible = True
            Me._txtTextPiva.Visible = True

            ' This TextBox is never added to the form. The dialog receives it and each loop reads
            ' its Text once ShowDialog returns, so it carries the typed value out of every dialog
            ' round.
            Dim TValChiave As New System.Windows.Forms.TextBox
            Dim wMsgAnagrDefault As String = ""
            Dim wMsgAnagrRestore As String = ""
            ' And binds tighter than Or, so this is (both empty) Or (both filled). In either case
            ' the operator may enter either code, and the value's length decides which field
            ' receives it.
            If Me._txtPiva.Text = "" And Me._txtCodFisc.Text = "" Or Me._txtPiva.Text <> "" And Me._txtCodFisc.Text <> "" Then
                'Inserire Partita IVA o Codice Fiscale...
                If _entClienteCorrente._partitaIva <> "" Then
                    wMsgAnagrDefault = _entClienteCorrente._partitaIva
                    wMsgAnagrRestore = ""
                ElseIf _entClienteCorrente._codiceFiscale <> "" Then
                    wMsgAnagrDefault = _entClienteCorrente._codiceFiscale
                    wMsgAnagrRestore = ""
                Else
                    wMsgAnagrDefault = ""
                    wMsgAnagrRestore = "Inserire Partita IVA o Codice Fiscale..."
                End If

                Dim wLoop As Boolean = False
                ' Each round opens a fresh dialog. A rejected entry becomes the next round's
                ' default, so the operator edits the previous text instead of retyping it. The
                ' loop ends when the input is accepted or left empty.
                Do
                    Dim wRef_Tast As New V014_CommonKeyboard(Me._chiamante, Nothing, 0, 0, wMsgAnagrDefault, wMsgAnagrRestore, TValChiave, 16)
                    wRef_Tast.specialModePIVANumericControl = True
                    wRef_Tast.ShowDialog()
                    wRef_Tast.Dispose()
                    ' Length decides the outcome. 0 ends the loop without writing anything. 11
                    ' numeric characters go to _txtPiva and exactly 16 characters go to
                    ' _txtCodFisc. Any other length shows an error and prompts again, for example
                    ' "12345" falls into 1 To 10 and comes back as the default.
                    Select Case TValChiave.Text.Length
                        Case 0
                            wLoop = False
                        Case 1 To 10
                            ' The same message keys (09050580/09050581) are used for too-short
                            ' entries here and in the VAT-only branch below.
                            wMsgAnagrRestore = Localizzazione._DG("09050580") + vbCrLf + Localizzazione._DG("09050581")
                            Msg.Info(wMsgAnagrRestore, True, 0)
                            wMsgAnagrDefault = TValChiave.Text
                            wMsgAnagrRestore = ""
                            wLoop = True
                        Case 11
                            'controllo se sia numerico
                            If Not IsNumeric(TValChiave.Text) Then
                                wMsgAnagrRestore = Localizzazione._DG("09050582") + vbCrLf + Localizzazione._DG("09050583")
                                Msg.Info(wMsgAnagrRestore, True, 0)
                                wMsgAnagrDefault = TValChiave.Text
                                wMsgAnagrRestore = ""
                                wLoop = True
                            Else
                                'la lettura è andata a buon fine
                                Me._txtPiva.Text = TValChiave.Text
                                wLoop = False
                            End If
                        Case 12 To 15
                            wMsgAnagrRestore = Localizzazione._DG("09050584") + vbCrLf + Localizzazione._DG("09050585")
                            Msg.Info(wMsgAnagrRestore, True, 0)
                            wMsgAnagrDefault = TValChiave.Text
                            wMsgAnagrRestore = ""
                            wLoop = True
                        ' Sixteen characters are accepted as a fiscal code with no further check
                        ' on their content.
                        Case 16
                            'la lettura è andata a buon fine
                            Me._txtCodFisc.Text = TValChiave.Text
                            wLoop = False
                        Case Is > 16
                            wMsgAnagrRestore = Localizzazione._DG("09050584") + vbCrLf + Localizzazione._DG("09050585")
                            Msg.Info(wMsgAnagrRestore, True, 0)
                            wMsgAnagrDefault = TValChiave.Text
                            wMsgAnagrRestore = ""
                            wLoop = True
                    End Select
                Loop While wLoop
            ElseIf Me._txtPiva.Text <> "" And Me._txtCodFisc.Text = "" Then
                'inserisci Codice Fiscale
                If _entClienteCorrente._codiceFiscale <> "" Then
                    wMsgAnagrDefault = _entClienteCorrente._codiceFiscale
                    wMsgAnagrRestore = ""
                Else
                    wMsgAnagrDefault = ""
                    wMsgAnagrRestore = "Inserire Codice Fiscale..."
                End If

                ' VAT already present: only a fiscal code is requested, so 16 is the single
                ' accepted length and every other non-zero length prompts again.
                Dim wLoop As Boolean = False
                Do
                    Dim wRef_Tast As New V014_CommonKeyboard(Me._chiamante, Nothing, 0, 0, wMsgAnagrDefault, wMsgAnagrRestore, TValChiave, 16)
                    wRef_Tast.ShowDialog()
                    wRef_Tast.Dispose()
                    Select Case TValChiave.Text.Length
                        Case 0
                            wLoop = False
                        Case 1 To 15
                            wMsgAnagrRestore = Localizzazione._DG("09050584") + vbCrLf + Localizzazione._DG("09050585")
                            Msg.Info(wMsgAnagrRestore, True, 0)
                            wMsgAnagrDefault = TValChiave.Text
                            wMsgAnagrRestore = ""
                            wLoop = True
                        Case 16
                            'la lettura è andata a buon fine
                            Me._txtCodFisc.Text = TValChiave.Text
                            wLoop = False
                        Case Is > 16
                            wMsgAnagrRestore = Localizzazione._DG("09050584") + vbCrLf + Localizzazione._DG("09050585")
                            Msg.Info(wMsgAnagrRestore, True, 0)
                            wMsgAnagrDefault = TValChiave.Text
                            wMsgAnagrRestore = ""
                            wLoop = True
                    End Select
                Loop While wLoop
            ElseIf Me._txtPiva.Text = "" And Me._txtCodFisc.Text <> "" Then
                'inserisci Partita IVA
                If _entClienteCorrente._partitaIva <> "" Then
                    wMsgAnagrDefault = _entClienteCorrente._partitaIva
                    wMsgAnagrRestore = ""
                Else
                    wMsgAnagrDefault = ""
                    wMsgAnagrRestore = "Inserire Partita IVA..."
                End If

                ' Fiscal code already present: only a VAT number is requested. The last
                ' constructor argument is 11 here instead of 16, and the numeric mode is switched
                ' on as in the first branch.
                Dim wLoop As Boolean = False
                Do
                    Dim wRef_Tast As New V014_CommonKeyboard(Me._chiamante, Nothing, 0, 0, wMsgAnagrDefault, wMsgAnagrRestore, TValChiave, 11)
                    wRef_Tast.specialModePIVANumericControl = True
                    wRef_Tast.ShowDialog()
                    wRef_Tast.Dispose()
                    Select Case TValChiave.Text.Length
                        Case 0
                            wLoop = False
                        Case 1 To 10
                            wMsgAnagrRestore = Localizzazione._DG("09050580") + vbCrLf + Localizzazione._DG("09050581")
                            Msg.Info(wMsgAnagrRestore, True, 0)
                            wMsgAnagrDefault = TValChiave.Text
                            wMsgAnagrRestore = ""
                            wLoop = True
                        Case 11
                            'controllo se sia numerico
                            If Not IsNumeric(TValChiave.Text) Then
                                wMsgAnagrRestore = Localizzazione._DG("09050582") + vbCrLf + Localizzazione._DG("09050583")
                                Msg.Info(wMsgAnagrRestore, True, 0)
                                wMsgAnagrDefault = TValChiave.Text
                                wMsgAnagrRestore = ""
                                wLoop = True
                            Else
                                'la lettura è andata a buon fine
                                Me._txtPiva.Text = TValChiave.Text
                                wLoop = False
                            End If
                        ' Unlike the first branch, lengths above 11 get the too-short message
                        ' keys, because no fiscal code is accepted here.
                        Case Is > 11
                            wMsgAnagrRestore = Localizzazione._DG("09050580") + vbCrLf + Localizzazione._DG("09050581")
                            Msg.Info(wMsgAnagrRestore, True, 0)
                            wMsgAnagrDefault = TValChiave.Text
                            wMsgAnagrRestore = ""
                            wLoop = True
                    End Select
                Loop While wLoop
            End If

            ' Runs after every branch, including when the operator left the input empty, so the
            ' customer is always reapplied from whatever the two fields now hold.
            SetClienteGenerico(True, False)

            ' The four field controls are visible only while the entry and SetClienteGenerico run.
            Me._txtCodFisc.Visible = False
            Me._txtTextCodFisc.Visible = False
            Me._txtPiva.Visible = False
            Me._txtTextPiva.Visible = False

            ' Only this overload calls REFOCUS; the overload with parameters below does not.
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets both codes directly from the caller's arguments, without the keyboard dialog or any
    ''' length or numeric check, and then applies them with SetClienteGenerico just as the
    ''' interactive overload does.
    ''' </summary>
    Public Sub CTRLREMOTO_ScontrinoParlante(ByVal PIVA As String, ByVal CFIS As String)
        Try
            Me._txtCodFisc.Visible = True
            Me._txtTextCodFisc.Visible = True
            Me._txtPiva.Visible = True
            Me._txtTextPiva.Visible = True

            'carico il valore della partita iva
            Me._txtPiva.Text = PIVA
            'carico il valore di codice fiscale
            Me._txtCodFisc.Text = CFIS

            SetClienteGenerico(True, False)

            Me._txtCodFisc.Visible = False
            Me._txtTextCodFisc.Visible = False
            Me._txtPiva.Visible = False
            Me._txtTextPiva.Visible = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Discounts accumulate on the account's absolute total variation. Starting from 0, a 5
    ''' discount leaves -5 and a further 3 leaves -8. The new total is then spread across the lines
    ''' by VentilazioneVariazioneSuTotale, and FillConto redraws the account. Only sconto is read
    ''' from the parameters.
    ''' </summary>
    Public Sub impostaScontoDaFidelity(ByVal sconto As Decimal, ByVal barcodeFID As String, ByRef fidelityForm As B019_Fidelity)
        _matriceConti(Me._idCA).VARSUTOTAssoluta = _matriceConti(Me._idCA).VARSUTOTAssoluta - sconto
        ' Whether exempt articles take part depends on the current account's customer code,
        ' through _VG_vendita_variazioneArticoliEsenti_DINAMICO.
        VentilazioneVariazioneSuTotale(_matriceConti(Me._idCA).VARSUTOTAssoluta, _matriceConti(Me._idCA).VARCLIAssoluta, _VG_vendita_variazioneArticoliEsenti_DINAMICO(_matriceConti(Me._idCA).codiceCliente), False)
        FillConto(_idCA, False)
    End Sub

    ''' <summary>
    ''' rende disponibile il servizio di caricamento del codice fidelity,la stringa
    ''' che verrà stampata come promemoria e il codice del cliente esterno al controllo
    ''' rimaneggiata pesantemente...
    ''' </summary>
    Public Sub impostaPagamentoFidelityInScontrino( _
                                                    ByVal codiceFidelityPassata As String, _
                                                    ByVal codiceCliente As String, _
                                                    ByVal denominazioneCliente As String, _
                                                    ByVal emissioneDocumento As Boolean, _
                                                    ByVal stringaDisplayFidelity As String, _
                                                    ByVal okCardForSell As Boolean, _
                                                    ByVal stampaFidelity As Boolean, _
                                                    ByVal idTipo As Integer, _
                                                    ByVal idUnita As Integer, _
                                                    ByVal barcode As String, _
                                                    ByVal delta As Decimal, _
                                                    ByVal valoreCorrenteFidelity As Decimal, _
                                                    Optional ByVal CNRImmediato As Boolean = False _
                                                    )
        Try
            With Me
                ' Only copies the card data into instance members and does not touch the database.
                ' Other members, such as rimuoviFidelity, read and reset these values later.
                .codiceFidelityPassata = codiceFidelityPassata
                .codiceClienteFidelity = codiceCliente
                .denominazioneClienteFidelity = denominazioneCliente
                .emissioneDocumento = emissioneDocumento
                ' Locks changes to the account while a fidelity card is attached. rimuoviFidelity
                ' sets it back to False.
                .bloccaModificaConto = True

                .stringaDisplayFidelity = stringaDisplayFidelity
                .okCardForSell = okCardForSell
                .stampaFidelity = stampaFidelity

                .tipologiaFidelity = idTipo
                .unitaFidelity = idUnita
                .barcodeFidelity = barcode
                .deltaFidelity = delta

                ._valoreCorrenteFidelity = valoreCorrenteFidelity
                ' CNRImmediato is optional and defaults to False, so callers that omit it clear
                ' any earlier True value.
                .CNRimmediato = CNRImmediato
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#Region "Fidelity - Scontrino"
    ''' <summary>
    ''' Modifica Il listino dei prezzi relativamente ad un conto
    ''' </summary>
    ''' <param name="idConto">idConto da modificare</param>
    ''' <param name="codiceListino">Codice del nuovo listino di prezzo..</param>
    Private Sub CONTISCONTRINO_CambiaListino(ByVal idConto As Integer, ByVal codiceListino As String)
        ' Each call opens its own connection instead of the shared _conn, and GestioneDB.KillConn
        ' releases it in Finally whether or not the call succeeds. Errors are shown to the
        ' operator and are not rethrown, so callers cannot tell that the change failed.
        Dim myConn As SqlConnection = Nothing
        Dim myCMD As SqlCommand = Nothing

        Try
            If IsNothing(myConn) Then
                myConn = New SqlConnection
            End If
            myConn.ConnectionString = GestioneDB.CNS
            myConn.Open()
            myCMD = myConn.CreateCommand
            With myCMD
                .CommandText = "SP_CONTISCONTRINO_CAMBIA_LISTINO"
                .CommandType = CommandType.StoredProcedure
            End With
            OLD_FUNCTION.AddParameter(myCMD, "@idConto", ParameterDirection.Input, idConto, SqlDbType.BigInt)
            ' The price list change is tied to the current workstation code as well as to the
            ' account.
            OLD_FUNCTION.AddParameter(myCMD, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(myCMD, "@codListino", ParameterDirection.Input, codiceListino, SqlDbType.NChar, 2)

            myCMD.ExecuteNonQuery()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        Finally
            GestioneDB.KillConn(myConn)
        End Try
    End Sub
    ''' <summary>
    ''' Cambia il listino associato al conto al listino di default
    ''' </summary>
    Public Sub CONTISCONTRINO_ListinoDefault()
        Try
            ' The price list is switched first and the account is refilled second, so the lines
            ' are shown with the default list's prices.
            CONTISCONTRINO_CambiaListino(Me._idCA, ValutaListinoDefault(False))
            FillConto(Me._idCA, False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#Region "Fidelity"
    ''' <summary>
    ''' legge il barcode della fidelity associata alla matricola
    ''' </summary>
    Public Function BarcodeFidelityByBadge(ByVal badge As String) As String
        ' Returns the barcode the stored procedure puts in the @barcode output. It returns "" when
        ' that output is DBNull or when anything fails. Errors here are only traced and never
        ' shown to the operator.
        Dim result As String = ""
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            ' Dim parArray(1) declares upper bound 1, so the array holds exactly two parameters:
            ' the input badge and the output barcode.
            Dim parArray(1) As SqlParameter
            parArray(0) = GestioneDB.GetPar__IN("@badge", badge, SqlDbType.NVarChar, 50)
            parArray(1) = GestioneDB.GetPar_OUT("@barcode", "", SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_SELECT_BARCODE_BYBADGE", parArray)

            If Not IsDBNull(parArray(1).Value) Then
                result = parArray(1).Value
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Applica i dati della fidelity scandita mediante barcode reader integrato usb/seriale
    ''' </summary>
    Private Function datiFidelity(ByVal barcodeFidelity As String, ByRef IDTIPOLOGIA As Integer, ByRef IDUNITA As Byte, ByRef VALORECORRENTE As Decimal) As Integer
        ' Returns 1 when the procedure returns at least one row and -1 when it returns none or
        ' fails. The ByRef arguments are written only from rows actually read, so with no row they
        ' keep the caller's values.
        Dim result As Integer = -1
        Dim comando As SqlCommand = Nothing
        Dim dataReader As SqlDataReader

        Try
            ' _conn is a shared field also used by movimentoFidelity, so the two must not run at
            ' the same time. Each one releases it in its own Finally.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            comando = _conn.CreateCommand
            With comando
                .CommandText = "SP_SELECT_DATI_FIDELITY_BYBARCODE"
                .CommandType = CommandType.StoredProcedure
            End With
            OLD_FUNCTION.AddParameter(comando, "@barcode", ParameterDirection.Input, barcodeFidelity, SqlDbType.NChar, 16)
            Dim semaforo As Boolean
            dataReader = comando.ExecuteReader
            semaforo = False
            ' With several rows the loop overwrites the outputs each time, so the last row's
            ' values win.
            While dataReader.Read
                IDTIPOLOGIA = dataReader.Item("IDTIPOLOGIA")
                ' IDUNITA is a Byte, so the column value has to fit in 0 to 255 for this
                ' assignment to succeed.
                IDUNITA = dataReader.Item("IDUNITA")
                VALORECORRENTE = dataReader.Item("VALORECORRENTE")
                semaforo = True

            End While
            dataReader.Close()
            If semaforo Then result = 1
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' effettua la rimozione della fidelity dallo scontrino parlante
    ''' </summary>
    Public Sub rimuoviFidelity()
        ' Does nothing when no fidelity code is attached. Otherwise it reverses what
        ' impostaPagamentoFidelityInScontrino set, clears the fidelity totals on the current
        ' account and, when enabled, puts the default price list back.
        If Me.codiceFidelityPassata <> "" Then
            ' Comparison binds tighter than And, so this reads as _VG_PROMOZIONI_State And
            ' (_VG_PROMOZIONI_Mode = 0). Promotions are removed only in that mode.
            If _VG_PROMOZIONI_State And _VG_PROMOZIONI_Mode = 0 Then 'sola riga
                PROMOZIONI_APPLICA_RIMUOVI(Me._idCA, True)
            End If
            Me.bloccaModificaConto = False
            Me.emissioneDocumento = True
            Me.codiceFidelityPassata = ""
            Me._codiceClienteFidelity = ""
            Me._denominazioneClienteFidelity = ""
            ' Clears the current customer at the same time as the fidelity customer, so the
            ' account no longer refers to the card holder.
            SetClienteCorrente("", True, False)
            Me.stringaDisplayFidelity = ""
            Me.okCardForSell = False
            Me._IDimprontaAssociataFidelity = 0
            Me._valoreCorrenteFidelity = 0
            Me.CNRimmediato = False
            ' Both fidelity amounts on the account are set to zero here, before any price list
            ' refill that follows.
            _matriceConti(Me._idCA).VARDaFidelity = 0
            _matriceConti(Me._idCA).TOTDaFidelity = 0
            'reset del listino corrente al default
            If _VG_FIDELITY_LISTINO_State Then
                CONTISCONTRINO_CambiaListino(_idCA, ValutaListinoDefault(False))
                FillConto(_idCA, False)
            End If
        End If
    End Sub
    Private Function movimentoFidelity( _
                                       ByVal codiceFidelity As String, _
                                       ByVal variazione As Decimal, _
                                       ByVal variazioneInEuro As Boolean, _
                                       ByVal tipoOperazione As Integer, _
                                       ByVal codiceScontrino As String, _
                                       Optional ByVal mode As Boolean = False _
                                       ) As Integer
        ' Records a card movement through SP_INSERT_MOVIMENTI_FIDELITY and returns the @esito
        ' output, or -1 when the call fails or @esito is DBNull. As side effects it updates
        ' _valoreDopoRicarica, _residuoFidelity and _scattiBonusFidelity from the procedure's
        ' outputs.
        Dim result As Integer = -1
        Dim comando As SqlCommand = Nothing
        Dim parEsito As New SqlParameter
        Dim parValoreCorrente As New SqlParameter
        Dim parResiduo As New SqlParameter
        Dim parScattiBonus As New SqlParameter

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            comando = _conn.CreateCommand
            With comando
                .CommandText = "SP_INSERT_MOVIMENTI_FIDELITY"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Root and company codes identify the card's owner. AppParameters.Azienda is sent
            ' twice, as @keyaz (NChar 3) and as @codAzienda (NChar 16).
            OLD_FUNCTION.AddParameter(comando, "@key", ParameterDirection.Input, AppParameters.Radice, SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(comando, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(comando, "@code", ParameterDirection.Input, codiceFidelity, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(comando, "@variazione", ParameterDirection.Input, variazione, SqlDbType.Decimal)
            OLD_FUNCTION.AddParameter(comando, "@variazioneInEuro", ParameterDirection.Input, variazioneInEuro, SqlDbType.Bit)
            OLD_FUNCTION.AddParameter(comando, "@tipoOperazione", ParameterDirection.Input, tipoOperazione, SqlDbType.TinyInt)
            OLD_FUNCTION.AddParameter(comando, "@codScontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(comando, "@mode", ParameterDirection.Input, mode, SqlDbType.Bit)
            OLD_FUNCTION.AddParameter(comando, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)

            'parametri di ritorno
            parEsito = OLD_FUNCTION.AddParameter(comando, "@esito", ParameterDirection.Output, Nothing, SqlDbType.Int)
            parValoreCorrente = OLD_FUNCTION.AddParameter(comando, "@nuovoValoreCorrente", ParameterDirection.Output, Nothing, SqlDbType.Float)
            parResiduo = OLD_FUNCTION.AddParameter(comando, "@residuo", ParameterDirection.Output, Nothing, SqlDbType.Float)
            parScattiBonus = OLD_FUNCTION.AddParameter(comando, "@scattiBonus", ParameterDirection.Output, Nothing, SqlDbType.Int)

            'passo il codiceScontrino ma a me interessa introdurre il legame tra l'impronta e il codiceScontrino(fiscale)
            If _IDimprontaAssociataFidelity Then

                ' An Integer used as a condition is True when it is not zero, so @IDImpronta is
                ' sent only when a fingerprint id is associated with the card.
                OLD_FUNCTION.AddParameter(comando, "@IDImpronta", ParameterDirection.Input, _IDimprontaAssociataFidelity, SqlDbType.Int)

            End If

            OLD_FUNCTION.AddParameter(comando, "@utente", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(comando, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            ' The output parameters are read only after this call succeeds. If it throws, the
            ' three result fields keep their previous values and the Catch shows the error.
            comando.ExecuteNonQuery()

            ' A DBNull outcome leaves result at -1, so callers see the same value as when an
            ' exception occurs.
            If Not IsDBNull(parEsito.Value) Then result = parEsito.Value

            If Not IsDBNull(parValoreCorrente.Value) Then
                ' A DBNull value or residual is stored as 0 rather than left unchanged.
                _valoreDopoRicarica = parValoreCorrente.Value
            Else
                _valoreDopoRicarica = 0
            End If

            If Not IsDBNull(parResiduo.Value) Then
                _residuoFidelity = parResiduo.Value
            Else
                _residuoFidelity = 0
            End If

            ' Reset before the check, so zero, negative and DBNull bonus outputs all end as 0. For
            ' example, -2 gives 0 and 3 gives 3.
            _scattiBonusFidelity = 0
            If Not IsDBNull(parScattiBonus.Value) AndAlso parScattiBonus.Value > 0 Then
                _scattiBonusFidelity = parScattiBonus.Value
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
        Return result
    End Function
    Private Function codificaErroreMovimentoFidelity(ByVal codiceErrore As Integer) As String
        ' Turns an outcome code into a localized message. Codes not listed, including -1, fall
        ' back to the text under key 09050630.
        Dim messaggio As String = Localizzazione._DG("09050630")
        Select Case codiceErrore
            Case 2
                messaggio = Localizzazione._DG("09050631")
            Case 5
                messaggio = Localizzazione._DG("09050632")
            Case 10
                messaggio = Localizzazione._DG("09050633")
            Case 20
                messaggio = Localizzazione._DG("09050634")
            Case 40
                messaggio = Localizzazione._DG("09050635")
            Case 50
                messaggio = Localizzazione._DG("09050636")
            Case 100
                messaggio = Localizzazione._DG("09050637")
            Case 110
                messaggio = Localizzazione._DG("09050638")
            Case 120
                messaggio = Localizzazione._DG("09050639")
            Case 200
                messaggio = Localizzazione._DG("09050640")
            Case 250
                messaggio = Localizzazione._DG("09050641")
        End Select
        Return messaggio
    End Function
    ''' <summary>
    ''' '[09/12/2014]gestione per tipologia di documento.
    ''' </summary>
    ''' <remarks>Nell'utilizzare il metodo, verificare che siano impostate anche le variabili libere da dichiarare, laddove sia richiesto</remarks>
    Private Sub CheckDocTypeForRegistratori(docType As _Enumerazioni.ValueDocumentType,
                                          ByVal IDConto As Long,
                                          ByVal CodOperatore As String,
                                          ByVal CodPostazione As String,
                                          ByVal residuoTicket As Decimal,
                                          ByVal descrizioneResiduoBuoniPasto As String,
                                          ByVal restoConto As Decimal,
                                          ByVal PIVA As String,
                                          ByVal CFIS As String,
                                          ByVal nonFiscaleOnDemand As Boolean,
                                          ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean,
                                          ByVal codPagamento As String
                                          )
        ' Sends the account to the fiscal printer in the form required by the document type.
        ' Scontrino and ScontrinoParlante look up the payment type from codPagamento first. Only
        ' ScontrinoParlante passes the PIVA and CFIS arguments on, and CorrispettivoNonRiscosso is
        ' sent with True as the fourth argument and no payment codes.
        Select Case docType
            Case _Enumerazioni.ValueDocumentType.Scontrino
                Dim codTipologiaPagamento As String = GetTipologiaPagamentoByCode(codPagamento)
                NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, "", "", nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, False, codTipologiaPagamento, codPagamento)
            Case _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso
                ' No payment type lookup happens in this case, so codPagamento is ignored.
                NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, True, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, "", "", nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, False, "", "")
            Case _Enumerazioni.ValueDocumentType.ScontrinoParlante
                Dim codTipologiaPagamento As String = GetTipologiaPagamentoByCode(codPagamento)
                NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, PIVA, CFIS, nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, False, codTipologiaPagamento, codPagamento)
            ' Builds three Chr(13)-separated blocks from _fattImmediata: the seller header, the
            ' recipient and the document number line. The owner's VAT and fiscal code lines are
            ' added only when they are not empty. Mid takes the first 10 characters of
            ' DataDocumento, or the whole string if it is shorter.
            Case _Enumerazioni.ValueDocumentType.FatturaImmediata
                'costruisco l'intestazione
                Dim intestazione As String
                Dim intestatario As String
                Dim numDocumento As String

                'intestazione
                intestazione = _fattImmediata.AziendaR1 & Chr(13) & _fattImmediata.AziendaR2 & Chr(13) & _fattImmediata.AziendaR3 & Chr(13)
                'costruisco la riga con la partita iva del proprietario
                If AppParameters.ProprietarioPIVA <> "" Then intestazione = intestazione + Localizzazione._DG("09050648") & AppParameters.ProprietarioPIVA & Chr(13)
                'costruisco la riga con il codice fiscale del proprietario
                If AppParameters.ProprietarioCFIS <> "" Then intestazione = intestazione + Localizzazione._DG("09050586") & AppParameters.ProprietarioCFIS & Chr(13)

                'intestatario
                intestatario = _fattImmediata.IntestatarioR1 & Chr(13) & _fattImmediata.IntestatarioR2 & Chr(13) & _fattImmediata.IntestatarioR3 & Chr(13) & Localizzazione._DG("09050587") & _fattImmediata.PartitaIva

                'costruisco la riga con il numero documento
                numDocumento = Localizzazione._DG("09050645") & _VG_ADE_NumDocAttuale & Localizzazione._DG("09050600") & Mid(_fattImmediata.DataDocumento, 1, 10)

                'preparo la fattura
                NuovaInviaFatturaRegistratoreDefault( _
                                                    IDConto, CodOperatore, CodPostazione, _
                                                    False, _
                                                    residuoTicket, _
                                                    descrizioneResiduoBuoniPasto, _
                                                    restoConto, _
                                                    _fattImmediata.PartitaIva, _
                                                    _fattImmediata.CodiceFiscale, _
                                                    nonFiscaleOnDemand, _
                                                    duplicaScontrino_inibisciStampaInfoSecondarie, _
                                                    intestazione, _
                                                    intestatario, _
                                                    _fattImmediata.Aliquote, _
                                                    numDocumento, _
                                                    _fattImmediata.TotaleDaPagare, _
                                                    _fattImmediata.NumeroDocumento, _
                                                    _fattImmediata.DestinatarioR1, _
                                                    _fattImmediata.DestinatarioR2, _
                                                    _fattImmediata.DestinatarioR3)
            ' These document types do no printing inside the Select; they reach only the call
            ' after End Select.
            Case _Enumerazioni.ValueDocumentType.Ricevuta
            Case _Enumerazioni.ValueDocumentType.U88_PAT
            Case _Enumerazioni.ValueDocumentType.VenditaCarteValori
            Case _Enumerazioni.ValueDocumentType.AttestatoVendita
        End Select
        ' Every type other than the three receipt kinds gets this extra call with True in the
        ' twelfth argument. That includes FatturaImmediata, right after its invoice is sent, and
        ' any enum value not listed in the Select.
        If docType <> _Enumerazioni.ValueDocumentType.Scontrino And docType <> _Enumerazioni.ValueDocumentType.ScontrinoParlante And docType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then NuovaInviaScontrino(IDConto, CodOperatore, CodPostazione, False, residuoTicket, descrizioneResiduoBuoniPasto, restoConto, "", "", nonFiscaleOnDemand, duplicaScontrino_inibisciStampaInfoSecondarie, True, "", "")
    End Sub

#End Region
#End Region

End Class
