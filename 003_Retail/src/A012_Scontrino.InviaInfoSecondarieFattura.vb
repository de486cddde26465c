' Loads the rows for a sale's secondary printouts from stored procedures and hands them to the
' Plancia routines, adding headers and footers built from Impostazioni.xml and from registrar
' progressives. NuovaInviaInfoSecondarie fills a prospetto table and, if enabled, a comande table
' from one reused command, then prints both unless the form is duplicating a receipt.
' NuovaInviaFatturaRegistratoreDefault fills the invoice rows, repeats Plancia._Controllo until it
' returns zero, then calls Plancia._Fattura. The remaining handlers resend comande for one account
' or for due takeaway orders, and the helpers each run one stored procedure on a fresh connection.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region " Dichiarazioni "

#End Region

    ''' <summary>
    ''' Order of steps matters: the order progressive is read before the name prompt so that a blank
    ''' name can fall back to its current value, and both tables are filled before anything is
    ''' printed. The form fields _duplicazioneScontrino and _inverterNumeroOrdineSuScontrino are
    ''' read or cleared here, so they act as one-shot flags set by other code before this call.
    ''' </summary>
    Private Sub NuovaInviaInfoSecondarie(ByVal IDConto As Integer, _
    ByVal CodOperatore As String, _
    ByVal CodPostazione As String, _
    ByVal CNR As Boolean, _
    ByVal residuoTicket As Decimal, _
    ByVal descrizioneResiduoBuoniPasto As String, _
    ByVal restoConto As Decimal, _
    ByVal PIVA As String, _
    ByVal CFIS As String, _
    ByVal nonFiscaleOnDemand As Boolean, _
    ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean)

        Dim CN As SqlClient.SqlConnection
        Dim CMM As SqlClient.SqlCommand

        Dim _numeroOrdine As Long
        Dim _numeroOrdineAttuale As Long

        Dim _numeroCoperti As Long
        Dim _numeroCopertiAttuale As Long

        ' _inversione starts from the order-number-on-receipt setting and is forced to True when
        ' info printing is inhibited for a duplicate and CNR is False; it only affects the footer
        ' built by REG_getCodaComanda.
        Dim _inversione As Boolean = Libreria_Impostazioni._VG_numeroOrdineSuScontrino

        If duplicaScontrino_inibisciStampaInfoSecondarie And Not CNR Then
            _inversione = True
        End If

        _numeroOrdine = 0
        _numeroOrdineAttuale = 0
        ' Fills both counters by reference; only the current value (_numeroOrdineAttuale) is used
        ' below, in the fallback order text and in the comanda footer.
        RitornaProgressivoRegistratore(Prg.CliComandePrimaria, _numeroOrdine, _numeroOrdineAttuale)

        Dim _TestoOrd As String = ""

        If Libreria_Impostazioni._VG_descrizioneOrdineSuScontrino Then

            Dim _TB_Descrizione As New TextBox

            ' The keyboard dialog writes into the hidden text box, which is read back after
            ' ShowDialog returns and the dialog is disposed.
            Dim KBD As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, "", "Immettere il nome per l'ordine...", _TB_Descrizione, 20)
            With KBD

                .ShowDialog()
                .Dispose()

            End With
            KBD = Nothing

            ' A blank entry with current order 37 gives "ORD : 37"; an entry of "  Table 5 " gives
            ' "ORD : Table 5". When the setting is off, _TestoOrd stays empty and the comanda
            ' header falls back to the account description.
            If _TB_Descrizione.Text.Trim = "" Then
                _TestoOrd = "ORD : " & _numeroOrdineAttuale.ToString
            Else
                _TestoOrd = "ORD : " & _TB_Descrizione.Text.Trim
            End If

        End If

        ' CN is cleared so the IsNothing test inside Try always creates a new connection.
        CN = Nothing

        CMM = Nothing

        Dim DT_Stampanti_Prospetto As New DataTable("PROSPETTI")
        Dim DT_Comande As New DataTable("COMANDE")

        Try

            If IsNothing(CN) Then CN = New SqlClient.SqlConnection

            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            CMM = CN.CreateCommand

            ' The adapter is bound to CMM itself, so each Fill runs whatever CommandText and
            ' parameters CMM holds at that moment; this is why the parameters are cleared and
            ' rebuilt before the second query.
            Dim SDA As New SqlClient.SqlDataAdapter(CMM)

            With CMM

                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_INFOSEC"

            End With

            AddParameter(CMM, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)
            AddParameter(CMM, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
            AddParameter(CMM, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
            AddParameter(CMM, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit)            '' aggiunto il 15/01/2013 direttamente alla stored, ma spostare questo parametro come gli altri.

            '' aggiunto il 29/03/2011
            CMM.Parameters.Add(GetParDecimal__IN("@restoTicket", residuoTicket))
            CMM.Parameters.Add(GetParDecimal__IN("@restoConto", restoConto))

            ' The prospetto rows are always loaded, even when printing is later skipped for a
            ' duplicated receipt.
            SDA.Fill(DT_Stampanti_Prospetto)

            ' DT_Comande stays empty when sending comande is disabled, so the print step below
            ' finds no rows.
            If Libreria_Impostazioni._VG_invio_comande Then

                With CMM

                    .Parameters.Clear()
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_COMANDE"

                End With

                AddParameter(CMM, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)
                AddParameter(CMM, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(CMM, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)

                AddParameter(CMM, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit)

                CMM.Parameters.Add(GetParDecimal__IN("@restoTicket", residuoTicket))
                CMM.Parameters.Add(GetParDecimal__IN("@restoConto", restoConto))

                '' aggiunto il 29/03/2011
                AddParameter(CMM, "@nonInibire", ParameterDirection.Input, IIf(Libreria_Impostazioni._VG_RISTO_Comande_StampaSempreSuTutte, 1, 0), SqlDbType.Int)
                ' When reprinting the cover charge is enabled, its article code is passed;
                ' otherwise an empty string goes in the NChar(16) parameter.
                AddParameter(CMM, "@ristampaSempreCodiceProd", ParameterDirection.Input, IIf(Libreria_Impostazioni._VG_RISTO_Comande_RistampaSempreCoperto, Libreria_Impostazioni._VG_GESTIONE_COPERTI_CodiceArticolo, ""), SqlDbType.NChar, 16)
                AddParameter(CMM, "@nonInibirePortaDesc", ParameterDirection.Input, Libreria_Impostazioni._VG_RISTO_Comande_StampaSempreSuPortaStampante, SqlDbType.VarChar, 15)

                ' The bounds are exclusive: account 8501 or 9499 gets @imponiPortaDesc, while 8500
                ' and 9500 are sent without that parameter.
                If IDConto > 8500 AndAlso IDConto < 9500 Then
                    AddParameter(CMM, "@imponiPortaDesc", ParameterDirection.Input, Libreria_Impostazioni._VG_ShopRelax_imponiPortaStampanteDesc, SqlDbType.VarChar, 15)
                End If
                ''------------------------------------------------------

                SDA.Fill(DT_Comande)

            End If

            ' stampo solo se non è una duplicazione scontrino
            If Not _duplicazioneScontrino Then

                ' stampo prospetto o info secondarie
                If DT_Stampanti_Prospetto.Rows.Count > 0 Then

                    ' Header and footer are built only when at least one prospetto row exists, so
                    ' the info-sec progressive is read only in that case.
                    Dim _intestazione As String
                    Dim _descrizioneConto As String
                    Dim _numeroProgressivoInfoSec As Long
                    Dim _numeroProgressivoInfoSecAttuale As Long

                    ' The XML stores line breaks as the literal two characters \n; Replace turns
                    ' each into CRLF, so "Bar\nCentro" becomes two header lines.
                    _intestazione = Replace(CType(GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), String), "\n", vbCrLf)

                    _descrizioneConto = REG_getDescrizioneConto(IDConto)

                    _numeroProgressivoInfoSec = 0
                    _numeroProgressivoInfoSecAttuale = 0
                    RitornaProgressivoRegistratore(Prg.CliInfoSec, _numeroProgressivoInfoSec, _numeroProgressivoInfoSecAttuale)

                    ' Footer layout: configured tail text, two line breaks, account description,
                    ' operator name, a localized label followed by the current info-sec number,
                    ' then the current date and time.
                    Dim _codaProspettoCompleta As String = Replace(CType(GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), String), "\n", vbCrLf) & vbCrLf & vbCrLf & _descrizioneConto & vbCrLf & Operatore._nome & vbCrLf & _
                                                            Localizzazione._DG("09050611") & _numeroProgressivoInfoSecAttuale & vbCrLf & Now.ToString

                    '' Data stampa > un progressivo e stampa scontrino (Data/ora stampa scontrino per incrocio dati/documenti (prospetto x conti eliminati o chiusi, stampa x scontrino fatto su file))

                    ' mando a stampare il prospetto
                    Plancia._Prospetto(DT_Stampanti_Prospetto, _intestazione, _codaProspettoCompleta, _VG_GESTIONE_COPERTI_CodiceArticolo)

                End If

                ' The setting is checked again with the row count, so comande go out only if
                ' enabled and the second query returned rows.
                If Libreria_Impostazioni._VG_invio_comande AndAlso DT_Comande.Rows.Count > 0 Then

                    ' mando a stampare le comande
                    Dim _descrizioneConto As String = REG_getDescrizioneConto(IDConto)
                    ' First header line: the order text when the prompt produced one, otherwise
                    ' the account description.
                    Dim _pr As String = ""

                    If _TestoOrd.Trim <> "" Then
                        _pr = _TestoOrd & vbCrLf
                    Else
                        _pr = _descrizioneConto & vbCrLf
                    End If

                    ' Second header line: the account's operator from
                    ' GetOperatoreContoDorbenoByIDConto when that setting is on, otherwise the
                    ' logged-in operator's name.
                    If Libreria_Impostazioni._VG_RISTO_VisualizzaOperatoreDorbeno Then
                        _pr = _pr & vbCrLf & ("Oper. ") & GetOperatoreContoDorbenoByIDConto(IDConto)
                    Else
                        _pr = _pr & vbCrLf & ("Cameriere: ") & Operatore._nome
                    End If

                    _numeroCoperti = 0
                    _numeroCopertiAttuale = 0
                    ' The secondary progressive is read only when comande are printed; both its
                    ' values, _inversione, the current order number and _TestoOrd go into
                    ' REG_getCodaComanda.
                    RitornaProgressivoRegistratore(Prg.CliComandeSecondaria, _numeroCoperti, _numeroCopertiAttuale)

                    Dim _codaComanda As String = REG_getCodaComanda(_numeroCopertiAttuale, _numeroCoperti, _inversione, _numeroOrdineAttuale, _TestoOrd)

                    Plancia._Comanda(DT_Comande, _pr, _codaComanda)

                End If

            End If

            ' Reached only when no exception occurs, so a failure leaves both flags set for the
            ' next call; after success they are cleared even if nothing was printed.
            _duplicazioneScontrino = False
            _inverterNumeroOrdineSuScontrino = False

            DT_Stampanti_Prospetto.Dispose()

        Catch ex As Exception
            ' Errors are traced and shown but not rethrown, so the caller cannot tell whether
            ' printing happened.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on every exit path, closing the connection only if Open succeeded.
            If CN.State = ConnectionState.Open Then CN.Close()
        End Try

    End Sub

    Private Sub NuovaInviaFatturaRegistratoreDefault( _
    ByVal IDConto As Integer, _
    ByVal CodOperatore As String, _
    ByVal CodPostazione As String, _
    ByVal CNR As Boolean, _
    ByVal residuoTicket As Decimal, _
    ByVal descrizioneResiduoBuoniPasto As String, _
    ByVal restoConto As Decimal, _
    ByVal PIVA As String, _
    ByVal CFIS As String, _
    ByVal nonFiscaleOnDemand As Boolean, _
    ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean, _
    ByVal fatturaIntestazione As String, _
    ByVal fatturaCliente As String, _
    ByVal fatturaImponibileImposta As String, _
    ByVal fatturaNumeroData As String, _
    ByVal fatturaImportoTotale As String, _
    ByVal numero As Integer, ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String)

        '"Denominazione", "Indirizzo", "CAP"

        Dim CN As SqlClient.SqlConnection = Nothing
        Dim CMM As SqlClient.SqlCommand = Nothing


        ' DT_ScontrinoParlante is filled only when DT_Scontrino has rows; otherwise both stay
        ' empty and nothing is sent.
        Dim DT_Scontrino As New DataTable("SCONTRINONONFISC")
        Dim DT_ScontrinoParlante As New DataTable("SCONTRINOPARLANTE")

        Dim errore As Integer = 0
        Dim delayTime As Integer = 0

        Try

            If IsNothing(CN) Then
                CN = New SqlClient.SqlConnection
            End If

            CN.ConnectionString = GestioneDB.CNS

            CN.Open()

            CMM = CN.CreateCommand

            Dim SDA As New SqlClient.SqlDataAdapter(CMM)

            With CMM

                .Parameters.Clear()

                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_FATTURA"


            End With

            AddParameter(CMM, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)
            ' @codOperatore here carries _VG_DOCUMENTI_GRUPPO_ESCLUSO, not the CodOperatore
            ' argument.
            AddParameter(CMM, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            AddParameter(CMM, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
            AddParameter(CMM, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit)        ' '' aggiunto il 15/01/2013 direttamente alla stored, ma spostare questo parametro come gli altri.

            '' aggiunto il 29/03/2011
            CMM.Parameters.Add(GetParDecimal__IN("@restoTicket", residuoTicket))
            CMM.Parameters.Add(GetParDecimal__IN("@restoConto", restoConto))

            SDA.Fill(DT_Scontrino)


            If DT_Scontrino.Rows.Count > 0 Then

                ' The selected rows are used only for their count: any row with RULLO below 80
                ' (for example RULLO 40 among rows of 80) switches to the _RED procedure; the
                ' PORTA sort has no effect on that choice.
                Dim _drs() As DataRow = DT_Scontrino.Select("RULLO < 80", "PORTA DESC")

                With CMM

                    .Parameters.Clear()

                    .CommandType = CommandType.StoredProcedure

                    If _drs.Length > 0 Then
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE_RED"
                    Else
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE"
                    End If

                End With

                ' This second query takes only account, operator and station; the CNR and change
                ' parameters of the first query are not sent.
                AddParameter(CMM, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)            ' v.originale
                AddParameter(CMM, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)            ' v.originale
                AddParameter(CMM, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)

                SDA.Fill(DT_ScontrinoParlante)

            End If

            If DT_Scontrino.Rows.Count > 0 Then

                ' Plancia._Controllo is repeated until it returns 0; each nonzero code is decoded
                ' by Plancia._DecodeERR and shown, then the check runs again. There is no attempt
                ' limit, so the method waits here until the check passes or an exception leaves
                ' the loop.
                Do
                    errore = Plancia._Controllo(DT_Scontrino, True)


                    If errore > 0 Then
                        Dim msg_err As String

                        msg_err = Plancia._DecodeERR(errore)

                        Msg.Err(msg_err, True)
                    End If
                Loop Until errore = 0

                ' qui metto il codice per la stampa fiscale sul registratore telematico

                Dim _descrizioneConto As String = REG_getDescrizioneConto(IDConto)

                ' Both tables go to the device together with the buyer data; the account
                ' description comes from REG_getDescrizioneConto.
                Plancia._Fattura(DT_Scontrino, DT_ScontrinoParlante, PIVA, CFIS, denominazione, indirizzo, cap, numero, _descrizioneConto)


                ' With the duplicate-copy setting on, an identical second call follows with the
                ' same arguments.
                If Libreria_Impostazioni._VG_REGISTRATORI_FatturaCortesiaDupliceCopia Then
                    Plancia._Fattura(DT_Scontrino, DT_ScontrinoParlante, PIVA, CFIS, denominazione, indirizzo, cap, numero, _descrizioneConto)
                End If

                ' A global setting value of 2 is lowered to 1 after an invoice, and the change
                ' persists for later calls in the process.
                If Libreria_Impostazioni._VG_Documenti_SMALL_Type = 2 Then Libreria_Impostazioni._VG_Documenti_SMALL_Type = 1

            End If

            ' The tables are disposed only when no exception occurs.
            DT_Scontrino.Dispose()
            DT_ScontrinoParlante.Dispose()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            If CN.State = ConnectionState.Open Then CN.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Handles the stampaProspetto event: prints an account's pre-bill from the current operator
    ''' and station with CNR and both change amounts fixed at 0. A non-empty accrocchioPALM skips
    ''' the quantity check and replaces the operator name in the footer. IDconto must be a valid
    ''' index into _matriceConti, since the totals variation reads its entry before the query.
    ''' </summary>
    Public Sub InviaStampaProspetto(ByVal IDconto As Long, ByVal accrocchioPALM As String) Handles _formSelezioneContoDinamica.stampaProspetto

        ' A value of only spaces counts as empty here but as non-empty at the footer choice below,
        ' which compares without Trim.
        If accrocchioPALM.Trim = "" Then
            ControlloPresenzaArticoliConRichiestaQuantita()
        End If

        ' Applies the account's absolute subtotal and customer variations, with the exempt-article
        ' variation looked up by the account's customer code, before the rows are read.
        VentilazioneVariazioneSuTotale(_matriceConti(IDconto).VARSUTOTAssoluta, _matriceConti(IDconto).VARCLIAssoluta, Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti_DINAMICO(_matriceConti(IDconto).codiceCliente), False)

        Dim CN As SqlClient.SqlConnection = Nothing
        Dim CMM As SqlClient.SqlCommand = Nothing

        Dim SDA As SqlClient.SqlDataAdapter

        Dim CMP As SqlClient.SqlParameter = Nothing

        Dim X, Y As Integer

        Dim listino As String

        Dim multiPostazioneAddebito As Boolean = False

        Dim DT_Stampanti_Prospetto As New DataTable("PROSPETTI")
        X = 0
        Y = 0
        Try

            If IsNothing(CN) Then
                CN = New SqlClient.SqlConnection
            End If

            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            CMM = CN.CreateCommand

            SDA = New SqlClient.SqlDataAdapter(CMM)

            With CMM

                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_PRECONTI"

            End With

            AddParameter(CMM, "@idConto", ParameterDirection.Input, IDconto, SqlDbType.BigInt)
            AddParameter(CMM, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(CMM, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            ' Pre-bills are never CNR and carry no change, so these inputs are fixed.
            AddParameter(CMM, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit)            '' aggiunto il 15/01/2013 direttamente alla stored, ma spostare questo parametro come gli altri.

            CMM.Parameters.Add(GetParDecimal__IN("@restoTicket", 0))
            CMM.Parameters.Add(GetParDecimal__IN("@restoConto", 0))

            SDA.Fill(DT_Stampanti_Prospetto)

            ' stampo prospetto o info secondarie
            If DT_Stampanti_Prospetto.Rows.Count > 0 Then
                Dim _intestazione As String
                Dim _codaProspetto As String
                Dim _descrizioneConto As String


                Dim _numeroProgressivoInfoSec As Long
                Dim _numeroProgressivoInfoSecAttuale As Long

                _intestazione = Replace(CType(GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), String), "\n", vbCrLf)

                _descrizioneConto = REG_getDescrizioneConto(IDconto)

                _numeroProgressivoInfoSec = 0
                _numeroProgressivoInfoSecAttuale = 0
                ' Same info-sec progressive as in NuovaInviaInfoSecondarie, read only when rows
                ' exist; the footer label uses a different localization key.
                RitornaProgressivoRegistratore(Prg.CliInfoSec, _numeroProgressivoInfoSec, _numeroProgressivoInfoSecAttuale)
                If accrocchioPALM <> "" Then
                    ' Identical layout to the other branch except that accrocchioPALM appears
                    ' where the operator name would.
                    _codaProspetto = Replace(CType(GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), String), "\n", vbCrLf) & vbCrLf & vbCrLf & _descrizioneConto & vbCrLf & accrocchioPALM & vbCrLf & Localizzazione._DG("09050619") & _numeroProgressivoInfoSecAttuale & vbCrLf & Now.ToString
                Else
                    _codaProspetto = Replace(CType(GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), String), "\n", vbCrLf) & vbCrLf & vbCrLf & _descrizioneConto & vbCrLf & Operatore._nome & vbCrLf & Localizzazione._DG("09050619") & _numeroProgressivoInfoSecAttuale & vbCrLf & Now.ToString
                End If
                Plancia._Prospetto(DT_Stampanti_Prospetto, _intestazione, _codaProspetto, _VG_GESTIONE_COPERTI_CodiceArticolo)
            End If


            DT_Stampanti_Prospetto.Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            If CN.State = ConnectionState.Open Then CN.Close()
        End Try

    End Sub

#Region " Setup Button "

    ''' <summary>
    ''' A short click sends the pending comande (mode 0) unless _idSC_CA equals 2; a long click, or
    ''' _idSC_CA = 2, asks for confirmation, resets the account's print state and resends in mode 1.
    ''' Both paths refresh the view with AGGIORNA, and in RISTO mode the parent form, which must be
    ''' an A010_Principale, runs KICKSTART.
    ''' </summary>
    Private Sub _btnStampaComande_Timer_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _btnStampaComande_Timer.ClickPlus

        Try

            If Not longClick And Not (_idSC_CA = 2) Then

                InviaStampaComande(_idCA, Operatore._nome, 0, -1, 0, AppParameters.Postazione)
                AGGIORNA()

            Else

                ' Declining exits before the reset and also skips the KICKSTART step.
                If Not Msg.Question("Ristampare l'intera comanda?") Then Exit Sub
                RESET_STAMPA_COMANDE(_idCA, AppParameters.Postazione)
                InviaStampaComande(_idCA, Operatore._nome, 1, -1, 0, AppParameters.Postazione)
                AGGIORNA()

            End If

            If Libreria_Impostazioni._VG_KICKSTART_MODE = "RISTO" Then
                CType(ParentForm, A010_Principale).KICKSTART()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the reset procedure for one account and station; KillConn in Finally releases the
    ''' connection on success and on failure.
    ''' </summary>
    Private Sub RESET_STAMPA_COMANDE(ByVal idConto As Long, ByVal codicePostazione As String)

        Dim CN As New SqlClient.SqlConnection

        Try

            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            Dim PR(1) As SqlClient.SqlParameter

            PR(0) = GetPar__IN("@idConto", idConto, SqlDbType.BigInt)
            PR(1) = GetPar__IN("@codPostazione", codicePostazione, SqlDbType.NChar, 10)

            EseguiSPInTransazione(CN, Nothing, "SP_REGISTRATORI_RESET_STAMPA_COMANDE", PR)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' On each tick, every takeaway account returned as due gets its comande sent in mode 0; the
    ''' view is refreshed only for the account currently shown in _idCA.
    ''' </summary>
    Private Sub _timerAsporto_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerAsporto.Tick

        Try

            ' The installation root and company codes fill the three-character @KCLI and @KAZI,
            ' and the takeaway print-time setting fills @TEMPO.
            Dim dt As DataTable = Get_DT_StampaComandeAsporto(AppParameters.Radice(), AppParameters.Azienda(), Libreria_Impostazioni._VG_ASPORTO_TempoStampaComanda)

            If Not IsNothing(dt) Then

                For Each r As DataRow In dt.Rows

                    ' A NUMEROCONTO value that cannot convert to Long throws, and the Catch below
                    ' then skips the remaining rows until the next tick.
                    InviaStampaComande(CLng(r("NUMEROCONTO")), Operatore._nome, 0, -1, 0, AppParameters.Postazione)

                    If _idCA = CLng(r("NUMEROCONTO")) Then AGGIORNA()

                Next

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Always returns the table created at its start, so after a failure the caller receives an
    ''' empty or partly filled table rather than Nothing.
    ''' </summary>
    Private Function Get_DT_StampaComandeAsporto(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal tempoDallaConsegna As Integer) As DataTable

        Dim dt As New DataTable("STAMPACOMANDAASPORTO")

        Dim CN As New SqlClient.SqlConnection

        Try

            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            Dim PR(2) As SqlClient.SqlParameter

            PR(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PR(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            PR(2) = GetPar__IN("@TEMPO", tempoDallaConsegna, SqlDbType.Int)

            FillDataTableBySPInTransazione(CN, Nothing, "SP_MAP_ASPORTO_SELECT_STAMPA_COMANDE", PR, dt)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Returns the takeaway customer name and pickup time through ByRef arguments; on failure
    ''' before the assignments both keep the caller's values.
    ''' </summary>
    Private Sub Get_NominativoDataAsportoByConto(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal idConto As Long, ByRef nominativo As String, ByRef dataRitiro As DateTime)

        Dim CN As New SqlClient.SqlConnection

        Try

            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            Dim PR(4) As SqlClient.SqlParameter

            PR(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            PR(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            PR(2) = GetPar__IN("@NUMEROCONTO", idConto, SqlDbType.BigInt)
            PR(3) = GetPar_OUT("@NOMINATIVO", "", SqlDbType.VarChar, 100)
            ' Now is only the initial value of the output parameter; the procedure's value
            ' replaces it after execution.
            PR(4) = GetPar_OUT("@DATA", Now, SqlDbType.SmallDateTime)

            EseguiSPInTransazione(CN, Nothing, "SP_MAP_ASPORTO_GET_NOMINATIVO_DATA_BYIDCONTO", PR)

            nominativo = PR(3).Value.ToString
            ' CDate throws on a database null; by then nominativo is already assigned, so only
            ' dataRitiro keeps its old value.
            dataRitiro = CDate(PR(4).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN)
        End Try

    End Sub

    ''' <summary>
    ''' Reads an account's down payment and name from SP_CONTISCONTRINO_ACCONTI_GET through two
    ''' output parameters, returned by reference.
    ''' </summary>
    Private Sub Get_NominativoContoWebByConto(ByVal idConto As Long, ByVal codPostazione As String, ByRef acconto As Decimal, ByRef nome As String)

        Dim CN As New SqlClient.SqlConnection

        Try

            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            Dim PR(3) As SqlClient.SqlParameter

            PR(0) = GetPar__IN("@idConto", idConto, SqlDbType.Int)
            PR(1) = GetPar__IN("@codPostazione", AppParameters.Azienda, SqlDbType.NChar, 10)
            PR(2) = GetParDecimal_OUT("@acconto", 0)
            PR(3) = GetPar_OUT("@nome", "", SqlDbType.VarChar, 100)

            EseguiSPInTransazione(CN, Nothing, "SP_CONTISCONTRINO_ACCONTI_GET", PR)

            ' acconto is assigned first, so if CDec fails on a null value neither ByRef argument
            ' changes and the error is only shown.
            acconto = CDec(PR(2).Value)
            nome = PR(3).Value.ToString

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            GestioneDB.KillConn(CN)
        End Try

    End Sub

End Class
