' Routes events from the card-reader devices, the touch keypads, the free-sale panel and the table
' map into the receipt control A012_Scontrino1 or into the device dialog. It also exposes
' SCONTRINO_ and total accessors that forward straight to that receipt control. A card is handled
' in one of two ways: if the dialog is open, the dialog is refreshed; otherwise the code is typed
' into the focused input through SendKeys, so that input must have keyboard focus. Several map
' handlers first call CaricaDatiContoAttivo to make the given account the receipt's active one,
' and only then read or change it. Every method wraps its body in Try/Catch and reports failures
' through Msg.Err, so exceptions do not propagate to the caller.
Imports System.Data.SqlClient

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "GESTIONE EVENTI V3"
#Region "GESTIONE AZZURRA CLICK CARD"

    ' ====================================
    ' GESTIONE AZZURRA CLICK CARD
    ' ====================================

    Private Sub _AZZURRA_Device_cartaAggiunta(codice As String, valore As System.Int32) Handles _AZZURRA_Device.cartaAggiunta

        Try

            ' When the device dialog is open it owns card handling, so only its data is refreshed
            ' and nothing is typed into the form.
            If Not IsNothing(_formDispositivoAzzurra) AndAlso _formDispositivoAzzurra.Visible Then

                _formDispositivoAzzurra.AGGIORNA_DATI()

            Else

                If Not IsNothing(A012_Scontrino1) Then
                    ' Shows the card value on the receipt's information label; for example, valore
                    ' 150 gives the text "AZZURRA CARD (150)".
                    A012_Scontrino1.CTRLREMOTO_LabelInformazioni("AZZURRA CARD (" & valore & ")")
                End If


                ' With Caps Lock on, the Caps Lock key is sent before and after the code, so the
                ' lock is off while the code and Enter are typed and is restored afterwards.
                If Control.IsKeyLocked(Keys.Capital) = True Then
                    SendKeys.Send("{CAPSLOCK}")
                    ' The typed text is the prefix, two zeros, the card code and then the tail,
                    ' followed by Enter. For example, with prefix "P", code "1234" and an empty
                    ' tail, the keys sent are "P001234" then Enter, and they go to whichever
                    ' control has focus.
                    SendKeys.Send(_VG_AZZURRAREADER_PREFISSO & "00" & codice & _VG_AZZURRAREADER_CODA)
                    SendKeys.Send("{ENTER}")
                    SendKeys.Send("{CAPSLOCK}")
                Else
                    SendKeys.Send(_VG_AZZURRAREADER_PREFISSO & "00" & codice & _VG_AZZURRAREADER_CODA)
                    SendKeys.Send("{ENTER}")
                End If

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the insertion handler, this one updates the receipt label whether or not the dialog
    ''' is visible, and it never types anything.
    ''' </summary>
    Private Sub _AZZURRA_Device_valoreCambiato(codice As String, valore As System.Int32) Handles _AZZURRA_Device.valoreCambiato

        Try

            If Not IsNothing(A012_Scontrino1) Then
                A012_Scontrino1.CTRLREMOTO_LabelInformazioni("AZZURRA CARD (" & valore & ")")
            End If

            If Not IsNothing(_formDispositivoAzzurra) AndAlso _formDispositivoAzzurra.Visible Then
                _formDispositivoAzzurra.AGGIORNA_DATI()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Removing a card only closes a visible dialog; when no dialog is showing, nothing happens.
    ''' </summary>
    Private Sub _AZZURRA_Device_cartaRimossa(codice As String) Handles _AZZURRA_Device.cartaRimossa

        Try


            If Not IsNothing(_formDispositivoAzzurra) AndAlso _formDispositivoAzzurra.Visible Then

                _formDispositivoAzzurra.CHIUSURA_REMOTA()

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub
    Private Function getIfDispositivoIsPresent(IDDisp As Integer) As Integer

        Dim LPort As Integer
        LPort = 0

        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing

        Try
            Dim prmBaud As SqlClient.SqlParameter
            Dim prmdescrizione As SqlClient.SqlParameter
            Dim prmParitaDisp As SqlClient.SqlParameter
            Dim prmDato As SqlClient.SqlParameter
            Dim prmFlusso As SqlClient.SqlParameter
            Dim prmLastTotal As SqlClient.SqlParameter
            Dim prmResult As SqlClient.SqlParameter
            Dim prmPortaDisp As SqlClient.SqlParameter
            Dim prmStop As SqlClient.SqlParameter
            If IsNothing(cn) Then
                cn = New SqlConnection
            End If

            ' A new connection is opened for each call and handed to KillConn in the Finally
            ' block, on both success and failure.
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            cmd = cn.CreateCommand
            With cmd

                .CommandText = "SP_GET_PHOTOEURO3_BY_POSTAZIONE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                prmdescrizione = AddParameter(cmd, "@descrizione", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
                prmBaud = AddParameter(cmd, "@baud", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                prmParitaDisp = AddParameter(cmd, "@parita", ParameterDirection.Output, "", SqlDbType.Char, 1)
                prmDato = AddParameter(cmd, "@dato", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                prmStop = AddParameter(cmd, "@stop", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                prmPortaDisp = AddParameter(cmd, "@porta", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                prmFlusso = AddParameter(cmd, "@flusso", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                prmLastTotal = AddParameter(cmd, "@lastTotal", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                prmResult = AddParameter(cmd, "@result", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                AddParameter(cmd, "@IDDispositivo", ParameterDirection.Input, IDDisp, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With
            cmd = Nothing

            ' Output values are read only after ExecuteNonQuery has run. If @porta comes back
            ' NULL, converting it to Integer throws, the catch reports the error and the function
            ' returns 0.
            LPort = prmPortaDisp.Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try


        Return LPort
    End Function

    ''' <summary>
    ''' A blank card either notifies the dialog that is already visible or creates a new dialog and
    ''' shows it modally. In the modal case this handler blocks until the dialog closes.
    ''' </summary>
    Private Sub _AZZURRA_Device_cartaVergineRilevata() Handles _AZZURRA_Device.cartaVergineRilevata

        Try

            If Not IsNothing(_formDispositivoAzzurra) Then
                ' E' APERTO IL DIALOG
                If _formDispositivoAzzurra.Visible Then
                    _formDispositivoAzzurra.CARTA_VERGINE_AGGIUNTA()
                Else
                    Me.SuspendLayout()
                    ' The new dialog is stored in _formDispositivoAzzurra; the other handlers
                    ' check that field's visibility to decide whether events go to the dialog.
                    _formDispositivoAzzurra = New B040_DispositivoAzzurra(Me, Nothing, 0D, 0D)
                    _formDispositivoAzzurra.ShowDialog(Me)
                    Me.ResumeLayout()
                End If

            Else

                Me.SuspendLayout()
                _formDispositivoAzzurra = New B040_DispositivoAzzurra(Me, Nothing, 0D, 0D)
                _formDispositivoAzzurra.ShowDialog(Me)
                Me.ResumeLayout()

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' When a blank card is removed, the dialog is notified first and then closed, in that order,
    ''' and only if it is visible.
    ''' </summary>
    Private Sub _AZZURRA_Device_cartaVergineRimossa() Handles _AZZURRA_Device.cartaVergineRimossa

        Try

            If Not IsNothing(_formDispositivoAzzurra) AndAlso _formDispositivoAzzurra.Visible Then

                _formDispositivoAzzurra.CARTA_VERGINE_RIMOSSA()
                _formDispositivoAzzurra.CHIUSURA_REMOTA()

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

#End Region
#Region "GESTIONE CALLANIA"

    ' ====================================
    ' GESTIONE CALLANIA
    ' ====================================

    Private Sub RicevitoreMessaggiCALLANIA(mess As System.String) Handles _CALLANIA_Device.CALLANIA_Messaggio

        Try

            ' Device messages are shown to the user unchanged.
            Msg.Info(mess, True, 0)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub RicevitoreErroriCALLANIA(mess As System.String) Handles _CALLANIA_Device.CALLANIA_Errore

        Try

            ' Known error codes are matched as substrings. The first is replaced with a request to
            ' reinsert the card, the second ends the handler without showing anything, and any
            ' other text is shown as received.
            If mess.Contains("-1609562107") Then

                mess = "Reinserire la carta correttamente nel lettore."

            ElseIf mess.Contains("-1609561978") Then

                ' CONNESSIONE PERSA

                Return

            End If

            Msg.Info(mess, True, 0)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub CALLANIA_CartaVergineInserita() Handles _CALLANIA_Device.CALLANIA_CartaVergineInserita

        Try

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub CALLANIA_CartaInserita(barcode As System.String) Handles _CALLANIA_Device.CALLANIA_CartaInserita

        Try

            ' The card barcode goes to the receipt only while _formClienti is Nothing; while that
            ' form reference exists, the event is ignored here.
            If IsNothing(_formClienti) Then

                If Not IsNothing(A012_Scontrino1) Then
                    A012_Scontrino1.CALLANIA_CARD_INSERITA(barcode)
                End If

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub CALLANIA_CartaRimossa() Handles _CALLANIA_Device.CALLANIA_CartaRimossa

        Try

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

#End Region
#Region "RIPETITORE TOUCH SCREEN CLICK"

    ' ====================================
    ' RIPETITORE TOUCH SCREEN CLICK
    ' ====================================

    '[ ************************************************************** ]
    ' Suddivido dialgo diverso
    ' Gestisco la ricezione qua
    '[ ************************************************************** ]

    Private Sub RIPETITORE_TOUCH_PULSANTE_CLICK(codice As String) Handles A013_Touch1.TOUCH_PULSANTE_CLICK, A019_TouchTabacchi1.TOUCHTABACCHI_PULSANTE_CLICK

        Try

            ' Codes that are empty or only whitespace are ignored. A non-blank code goes to the
            ' bundle panel if it is visible, otherwise to the receipt.
            If codice.Trim = "" Then Return

            If A016_EdicolaBoundleTouch1.Visible Then

                A016_EdicolaBoundleTouch1.Add(codice)

            Else

                A012_Scontrino1.RICEZIONE_TOUCH_PULSANTE_CLICK(codice)

            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub
    ''' <summary>
    ''' Public entry point for asking the touch keypads to refresh their contents.
    ''' </summary>
    Public Sub RIPETITORE_TOUCH_AGGIORNA()

        Try

            If Not IsNothing(A013_Touch1) Then A013_Touch1.Aggiorna()
            If Not IsNothing(A013_Touch1) Then A019_TouchTabacchi1.Aggiorna()

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' The order of steps matters. The two flags mark the next article as a free sale from the
    ''' department panel before CallTxtCodArticoloKeyPress submits the code. Price and quantity are
    ''' then applied to the article that call made current. A quantity of 1 is left as entered, so
    ''' only other values are set.
    ''' </summary>
    Public Sub A017_VenditaLibera1_richiestaVendita(prezzo As Decimal, quantita As Decimal, codiceArticolo As String, chiudi As Boolean) Handles A017_VenditaLibera1.richiestaVendita

        Try

            ' When chiudi is True the panel is hidden before the sale is forwarded; otherwise it
            ' stays open for more sales.
            If chiudi = True Then A017_VenditaLibera1.Visible = False

            A012_Scontrino1.nextArticleFreeSell = True
            A012_Scontrino1.venditaDaVenditaReparti = True
            A012_Scontrino1.CodiceArticolo = codiceArticolo
            A012_Scontrino1.CallTxtCodArticoloKeyPress()

            A012_Scontrino1.ImpostaPrezzoArticoloCorrente(prezzo)
            If quantita <> 1 Then A012_Scontrino1.ImpostaQuantitaArticoloCorrente(quantita, False)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Raised by the free-sale panel to give focus back to the receipt input and bring this form
    ''' forward.
    ''' </summary>
    Public Sub RESTITUISCI_FOCUS() Handles A017_VenditaLibera1.restituisciFocus

        Try

            A012_Scontrino1.REFOCUS(Nothing, Nothing)
            Activate() ' <== Gestisce Focus anche per applicazione inattiva

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

#End Region
#Region "RIPETITORE TOUCH VENDITA"

    Public Function SCONTRINO_GetIdContoAttivo() As Long

        ' Stays -1 when reading the receipt fails, for example when the control is Nothing,
        ' because the catch does not overwrite it.
        SCONTRINO_GetIdContoAttivo = -1

        Try

            SCONTRINO_GetIdContoAttivo = A012_Scontrino1.idContoAttuale

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Function

    Public Function SCONTRINO_GetCodiceClienteAttivo() As String

        ' Stays an empty string when the receipt's customer code cannot be read.
        SCONTRINO_GetCodiceClienteAttivo = ""

        Try

            SCONTRINO_GetCodiceClienteAttivo = A012_Scontrino1.codClienteAttuale

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Function

    Public Sub SCONTRINO_SetIdContoAttivo(idConto As Long)

        Try

            A012_Scontrino1.idContoAttuale = idConto

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub SCONTRINO_AggiuntaArticolo(codiceArticolo As String, quantitaArticolo As Decimal)

        Try

            A012_Scontrino1.AggiuntaArticoloRemotaByCodiceArticolo(codiceArticolo, quantitaArticolo, False, 0D)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub SCONTRINO_ChiusuraDelContoAttivo()

        Try

            A012_Scontrino1.GestioneChiusuraDelConto()

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Function SCONTRINO_RecuperoCodiceScontrino() As String

        Try

            ' Returns the receipt's _CodiceScontrino_ field as it is; any failure yields
            ' String.Empty.
            SCONTRINO_RecuperoCodiceScontrino = A012_Scontrino1._CodiceScontrino_

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            SCONTRINO_RecuperoCodiceScontrino = String.Empty

        End Try

    End Function

    Public Sub SCONTRINO_SetCodiceOrdineEsterno(codOrdine As String)

        Try

            ' Only stores the external order code in the receipt's buffer; nothing else is
            ' triggered here.
            A012_Scontrino1._buffer_NEW_ORDINI_CodOrdineEsterno = codOrdine

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Function SCONTRINO_RecuperoCodiceDocumento() As String

        Try

            ' Returns the document code currently buffered on the receipt, or String.Empty on
            ' failure.
            SCONTRINO_RecuperoCodiceDocumento = A012_Scontrino1._buffer_DOCUMENTO_CodDoc

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            SCONTRINO_RecuperoCodiceDocumento = String.Empty

        End Try

    End Function

    Public Sub SCONTRINO_SetTipoDocumento(tipo As Byte)

        Try

            ' The byte is stored as its decimal text; for example, tipo 3 is stored as "3".
            A012_Scontrino1._buffer_DOCUMENTO_TipoDoc = CStr(tipo)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub
#End Region
#Region "RIPETITORE MAPTOUCH"

    Private Sub A180_MapTouch1_MAPTOUCH_Chiudi() Handles A180_MapTouch1.MAPTOUCH_Chiudi

        Try

            ' Closing the map returns to the sales panel when the user holds the MAIN_VENDITA
            ' permission, otherwise to the registry panel.
            If _permessi.MAIN_VENDITA Then
                ImpostaPannelloDinamico(StatiPanDin.VENDITA)
            Else
                ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
            End If


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub A180_MapTouch1_MAPTOUCH_Seleziona_Conto(numeroConto As System.Int64) Handles A180_MapTouch1.MAPTOUCH_Seleziona_Conto

        Try

            If Not IsNothing(A012_Scontrino1) Then
                ' Selecting a table account loads it into the receipt as the active account.
                A012_Scontrino1.CaricaDatiContoAttivo(numeroConto)
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub A180_MapTouch1_MAPTOUCH_Reset_Conto(numeroConto As System.Int64) Handles A180_MapTouch1.MAPTOUCH_Reset_Conto

        Try

            If Not IsNothing(A012_Scontrino1) Then
                ' The account is loaded first so that codClienteAttuale belongs to it. That
                ' customer code is handed to the map as TRIGGERSpostamentoCliente before
                ' SetClienteGenerico and CTRLREMOTO_CancellaConto reset the receipt.
                A012_Scontrino1.CaricaDatiContoAttivo(numeroConto)
                A180_MapTouch1.TRIGGERSpostamentoCliente = A012_Scontrino1.codClienteAttuale
                A012_Scontrino1.SetClienteGenerico(False, False)
                A012_Scontrino1.CTRLREMOTO_CancellaConto(False)
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub A180_MapTouch1_MAPTOUCH_Stampa_preconto(numeroConto As System.Int64) Handles A180_MapTouch1.MAPTOUCH_Stampa_preconto

        Try

            If Not IsNothing(A012_Scontrino1) Then
                ' Prints the interim bill of the given account, passing an empty string as the
                ' second argument.
                A012_Scontrino1.InviaStampaProspetto(numeroConto, "")
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub A180_MapTouch1_MAPTOUCH_Seleziona_Cliente(codiceCliente As System.String) Handles A180_MapTouch1.MAPTOUCH_Seleziona_Cliente

        Try

            If Not IsNothing(A012_Scontrino1) Then
                ' Makes the chosen customer the receipt's current customer, with the flags passed
                ' as True and False.
                A012_Scontrino1.SetClienteCorrente(codiceCliente, True, False)
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub A180_MapTouch_MAPTOUCH_Richiesta_Login() Handles A180_MapTouch1.MAPTOUCH_Richiesta_Login

        Try

            ' A login request from the map reuses the login button handler, passing Nothing as
            ' sender and arguments.
            _pbp_LOGIN_Click(Nothing, Nothing)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub A180_MapTocuh_MAPTOUCH_SPOSTA_TAVOLO_SPLIT(idContoSorg As Long, idContoDest As Long) Handles A180_MapTouch1.MAPTOUCH_Sposta_Tavolo_SPLIT

        Try

            ' APRO SPLIT COME NEL RISTORANTE
            If Not IsNothing(A012_Scontrino1) Then
                ' The split view opens only when the receipt is visible and the split is not
                ' already showing. The current account is saved in IDCONTOTOSPLIT_RISTO, split
                ' mode is set together with the source account, and the destination account is
                ' loaded before the split control receives both ids.
                If A012_Scontrino1.Visible Then
                    If Not A018_SplitScontrino1.Visible Then
                        ' MEMORIZZO NUMERO CONTO CORRENTE RISTORO PER RICARICARLO UNA VOLTA CHIUSO
                        IDCONTOTOSPLIT_RISTO = A012_Scontrino1.idContoAttuale
                        ' SETTO A TRUE IL SELECT MODE
                        A012_Scontrino1._MODESPLIT = True
                        ' MEMORIZZO IL CONTO DAL QUALE POSSO SPOSTARE ARTICOLI IN A018
                        A012_Scontrino1._IDCONTOSPLIT = idContoSorg
                        ' DEVO PORTARE I DATI SUL CONTO DI DESTINAZIONE
                        A012_Scontrino1.CaricaDatiContoAttivo(idContoDest)
                        ' ASSEGNO I DUE ID CONTO ALLO SPLIT PER VISUALIZZARE I DATI PROVENENTI DA LIBRERIA
                        A018_SplitScontrino1.IDCONTO = idContoSorg
                        ' The split control is given both ids so it can show the source account's
                        ' articles beside the destination account.
                        A018_SplitScontrino1.IDCONTO_DEST = idContoDest
                        ' VISUALIZZO LA MASCHERA SPLIT
                        A018_SplitScontrino1.Visible = True
                        A018_SplitScontrino1.BringToFront()
                    End If
                End If
            End If

            A012_Scontrino1.REFOCUS(Nothing, Nothing)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub SCONTRINO_ImpostaCoperti(numeroCopertiTOSET As Integer)

        Try

            ' Does nothing unless cover handling is enabled through _VG_GESTIONE_COPERTI_Attivo;
            ' when enabled, the receipt's cover count is synchronised to the given number.
            If _VG_GESTIONE_COPERTI_Attivo Then
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.SincronizzaCopertiScontrino(numeroCopertiTOSET)
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Public Function GetTotaleConto(numeroConto As System.Int64) As System.Decimal

        GetTotaleConto = 0

        Try

            If Not IsNothing(A012_Scontrino1) Then
                ' Side effect: the requested account becomes the receipt's active account before
                ' its TOTCONTO is read, so calling this changes what the receipt shows. Returns 0
                ' when the receipt is Nothing or the call fails.
                A012_Scontrino1.CaricaDatiContoAttivo(numeroConto)
                GetTotaleConto = A012_Scontrino1.TOTCONTO
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Function

    Public Function GetTotaleContoVisualizzato() As System.Decimal

        GetTotaleContoVisualizzato = 0

        Try

            If Not IsNothing(A012_Scontrino1) Then
                ' Reads the total of the account already on the receipt without loading any
                ' account, and returns 0 when the receipt is Nothing.
                GetTotaleContoVisualizzato = A012_Scontrino1.TOTCONTO
            End If

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Function

#End Region

#End Region

End Class
