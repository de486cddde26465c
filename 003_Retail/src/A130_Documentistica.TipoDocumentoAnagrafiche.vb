' Radio-button handlers pick the kind of document being written, and helper lookups load the
' customer data that the document header shows. Each handler stores the chosen type in
' _documentType and, in most cases, a numeric code in _rb_Attivo. In insert mode it then reserves
' a new document number through GetAnaDocumentoNew, redraws the document header and, when a
' customer code is set, the customer header. Every handler that completes ends by refreshing the
' order and due-date displays. The customer loader getfullclientebycode reads one row per code and
' calls three small lookup functions, and each of those opens and closes its own connection.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.IsolatedStorage
Imports System.Net.Mail
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports ExcelEngine
Imports System.Data.SqlTypes
Imports System.Web.Services
Imports System.Security.Cryptography
Imports System.Web.Mail
Imports System.Web
Imports Retail.AdE


Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Sets code 15 and the advance-invoice type. The remaining type handlers below repeat this
    ''' same sequence with their own code and type.
    ''' </summary>
    Private Sub _rbFatturaACCONTO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbFatturaACCONTO.Click
        Try
            Dim err As Int16
            _rb_Attivo = 15
            _documentType = _Enumerazioni.ValueDocumentType.FatturaAcconto
            ' Only insert mode reserves a new number and redraws the headers; outside it, the type
            ' changes and only the two refreshes at the end run.
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                ' GetAnaDocumentoNew has already shown its own message and set err to -1; this
                ' line adds the localized message and leaves before the headers and refreshes run.
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()

                ' A customer header is shown only once a code has been chosen; if _codCliente is
                ' Nothing, Equals throws and the Catch below handles it.
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If

            End If
            ' Runs in both insert and non-insert mode, after any header redraw, so the order and
            ' due-date fields match the new _documentType.
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            ' On any exception the active code is reset to 0, but _documentType keeps the value
            ' set above.
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Code 2 is shared with _rbFattA42_Click, so only _documentType tells the immediate invoice
    ''' from FatturaDoppia.
    ''' </summary>
    Private Sub _rbFattImmediata_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbFattImmediata.Click
        Try
            Dim err As Int16
            _rb_Attivo = 2
            _documentType = _Enumerazioni.ValueDocumentType.FatturaImmediata
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()


                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If

            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets code 4 with the U88_PAT document type.
    ''' </summary>
    Private Sub _rbPatentino_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbPatentino.Click
        Try
            Dim err As Int16
            _rb_Attivo = 4
            _documentType = _Enumerazioni.ValueDocumentType.U88_PAT
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Each setta helper checks a radio button in code and then calls its handler directly with
    ''' Nothing for sender and args, which the handlers never read, so the same selection steps run
    ''' as for a user click.
    ''' </summary>
    Sub settaCNRImmediato()
        _rbNonRiscosso.Checked = True
        _rbNonRiscosso_Click(Nothing, Nothing)
    End Sub
    Sub settaFATTURAImmediata()
        _rbFattImmediata.Checked = True
        _rbFattImmediata_Click(Nothing, Nothing)
    End Sub
    Sub settaDDT()
        _rbDDT.Checked = True
        _rbDDT_Click(Nothing, Nothing)
    End Sub
    Sub settaAttParziale()
        _rbAttestatoVendita.Checked = True
        _rbAttestatoVendita_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Unlike the other handlers, this one never writes _rb_Attivo, so the code from the previous
    ''' selection stays in place.
    ''' </summary>
    Private Sub _rbNonRiscosso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbNonRiscosso.Click
        Try
            Dim err As Int16
            _documentType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            ' No reset of _rb_Attivo here, which matches the try block above, since it never
            ' changed the code.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Code 3 is shared with _rbRica42_Click, so _documentType is what separates Ricevuta from
    ''' RicevutaDoppia.
    ''' </summary>
    Private Sub _rbRicevuta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbRicevuta.Click
        Try
            Dim err As Int16
            _rb_Attivo = 3
            _documentType = _Enumerazioni.ValueDocumentType.Ricevuta
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets code 5 for the sale of stamped/valued paper (VenditaCarteValori).
    ''' </summary>
    Private Sub _rbCarteValori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbCarteValori.Click
        Try
            Dim err As Int16
            _rb_Attivo = 5
            _documentType = _Enumerazioni.ValueDocumentType.VenditaCarteValori
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets code 11 for an internal document.
    ''' </summary>
    Private Sub _rbDocInt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _rbDocInt.Click
        Try
            Dim err As Int16
            _rb_Attivo = 11
            _documentType = _Enumerazioni.ValueDocumentType.DocumentoInterno
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets code 6 for AttestatoVendita; settaAttParziale reaches this handler.
    ''' </summary>
    Private Sub _rbAttestatoVendita_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbAttestatoVendita.Click
        Try
            Dim err As Int16
            _rb_Attivo = 6
            _documentType = _Enumerazioni.ValueDocumentType.AttestatoVendita
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets code 12 for the immediate variant of AttestatoVendita.
    ''' </summary>
    Private Sub _rbAttestatoVenditaImmediato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbAttestatoVenditaImmediato.Click
        Try
            Dim err As Int16
            _rb_Attivo = 12
            _documentType = _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Uses code 2, the same as _rbFattImmediata_Click, with the FatturaDoppia type.
    ''' </summary>
    Private Sub _rbFattA42_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbFattA42.Click
        Try
            Dim err As Int16
            _rb_Attivo = 2
            _documentType = _Enumerazioni.ValueDocumentType.FatturaDoppia
            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Uses code 3, the same as _rbRicevuta_Click, with the RicevutaDoppia type.
    ''' </summary>
    Private Sub _rbRica42_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbRica42.Click
        Try
            Dim err As Int16
            _rb_Attivo = 3
            _documentType = _Enumerazioni.ValueDocumentType.RicevutaDoppia

            If _modalitaInserimento Then
                err = 0
                Me.GetAnaDocumentoNew(err)
                If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                Me.ShowAnaDocument()
                If Not _codCliente.Equals("") Then
                    Me.ShowAnaCliente(err)
                    If err <> 0 Then Msg.Err(Localizzazione._DG("88880505"), True, 0) : Exit Sub
                End If
            End If
            visualizzaDatiAordineAcquisto()
            ADE_VisualizzaDataScadenza()
        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Asks a stored procedure for the next document number for the current company and merchant.
    ''' It writes the number and the date-picker date into _DatiGeneraliDoc. Callers learn of
    ''' failure only through errCode, which is -1 after an error and otherwise left as they passed
    ''' it.
    ''' </summary>
    Private Sub GetAnaDocumentoNew(ByRef errCode As Int16)
        Dim _conn As SqlConnection = Nothing
        Dim _comm As SqlCommand = Nothing
        Dim _param As SqlParameter = Nothing

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            _comm = _conn.CreateCommand

            _param = Nothing
            With _comm
                ' The procedure name is not fixed here; OttieniProcedura maps the SelectNumDoc
                ' mode to it.
                .CommandText = Me.OttieniProcedura(ModalityDocumentistica.SelectNumDoc)
                .CommandType = CommandType.StoredProcedure

                ' With CommandType.StoredProcedure, SqlClient binds these parameters by name, so
                ' their order does not have to match the procedure's signature.
                AddParameter(_comm, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                ' Only the output parameter's handle is kept, because its value is read after
                ' execution.
                _param = AddParameter(_comm, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                AddParameter(_comm, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With

            ' If the procedure sets @nextId to 42, Numero becomes "42". A DBNull output makes CStr
            ' throw, which ends in the Catch with errCode -1.
            _DatiGeneraliDoc.Numero = CStr(_param.Value)
            _DatiGeneraliDoc.Data = _dtp_DataDoc.Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            errCode = -1


        Finally
            ' Runs on success and failure alike, so the connection opened above is always handed
            ' to KillConn.
            GestioneDB.KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a full customer from one lookup by code. It never returns Nothing: with no matching
    ''' row it returns an empty Cliente. On an error it shows a message and returns whatever fields
    ''' were filled before the failure.
    ''' </summary>
    Private Function getfullclientebycode(ByVal code As String) As _Strutture.Cliente
        Dim cliente As New _Strutture.Cliente
        Dim conn As SqlConnection = Nothing
        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim comm As SqlCommand = conn.CreateCommand


            With comm
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
                ' The code is passed as a plain input parameter, with its SQL type inferred from
                ' the String value.
                .Parameters.Add(New SqlParameter("@code", code))
            End With
            Dim objReader As SqlDataReader
            objReader = comm.ExecuteReader()


            ' Every row overwrites the same object, so if the procedure returned several rows, the
            ' last one would win.
            While objReader.Read()
                cliente.codice = code

                ' Trim is called late-bound on the Object column value; a DBNull in these three
                ' columns raises an exception, which the Catch reports.
                cliente.denominazione = objReader("DENOMINAZIONE").trim()
                cliente.cognome = objReader("COGNOME").trim()
                cliente.nome = objReader("NOME").trim()
                cliente.nomebreve = CStr(objReader("NOMEBREVE"))
                cliente.cellulare = CStr(objReader("NUMEROCELLULARE"))
                cliente.codfisc = CStr(objReader("CODICEFISCALE"))
                cliente.fax = CStr(objReader("FAX"))
                cliente.mail = CStr(objReader("INDIRIZZOMAIL"))
                ' Each of these three lookups opens its own connection. That is needed because
                ' this connection is still busy with the open reader and cannot run another
                ' command without multiple active result sets.
                cliente.nomecomune = Me.GetComuneByCode(CStr(objReader("CODICECOMUNE")))
                ' The second argument picks which town datum comes back: 2 fills the postal code
                ' and 1 fills the province.
                cliente.cap = Me.GetComune_Dati_ByCode(CStr(objReader("CODICECOMUNE")), 2)
                cliente.prov = Me.GetComune_Dati_ByCode(CStr(objReader("CODICECOMUNE")), 1)
                cliente.piva = CStr(objReader("PIVA"))
                cliente.telefono = CStr(objReader("TELEFONO"))
                cliente.TipologiaPagamento = Me.GetTipologiaPagamentoByCode(CStr(objReader("CODICEPAGAMENTO")))
                cliente.via = CStr(objReader("VIA"))
                cliente.IBAN = CStr(objReader("IBAN"))
                cliente.IBANDESC = CStr(objReader("IBANDESC"))

                cliente.web = CStr(objReader("WEB"))
                cliente.Sconto = CStr(objReader("SCONTO"))
                cliente.Maggiorazione = CStr(objReader("MAGGIORAZIONE"))
                cliente.AliqSconto = CStr(objReader("ALIQSCONTO"))
                cliente.AliqMaggiorazione = CStr(objReader("ALIQMAGGIORAZIONE"))

                cliente.tipologiacliente = CStr(objReader("TIPOLOGIECLIENTI"))
                cliente.inordine = CStr(objReader("INORDINE"))
                cliente.nonInAutomatico = CStr(objReader("NONINAUTOMATICO"))
                cliente.note = CStr(objReader("NOTE"))
                ' CDate and CBool throw on DBNull, so a customer with no birth date or with null
                ' flags stops the fill at that field.
                cliente.dataDiNascita = CDate(objReader("DATADINASCITA"))
                cliente.sessoM = CBool(objReader("SESSOM"))
                cliente.professione = CStr(objReader("PROFESSIONE"))
                cliente.codiceComune = CStr(objReader("CODICECOMUNE"))
                cliente.consentiVariazioneSuEsenti = CBool(objReader("VARIAZIONESUESENTI"))

                cliente.ADE_PersonaFisica = CBool(objReader("PERSONAFISICA"))
                cliente.ADE_SoggettoNonObbligatoFE = CBool(objReader("SOGGETTONONOBBLIGATOFE"))
                cliente.ADE_PaeseAssegnante = CStr(objReader("PAESEASSEGNANTE"))
                cliente.ADE_NumeroCivico = CStr(objReader("NUMEROCIVICO"))
                cliente.ADE_Nazione = CStr(objReader("NAZIONE"))
                cliente.ADE_CodiceDestinatario = CStr(objReader("CODICEDESTINATARIO"))
                ' Enum.Parse accepts the text of a member name or its numeric value; any other
                ' text raises ArgumentException, which the Catch turns into a message.
                cliente.ADE_CodeCondizionePagamento = CType([Enum].Parse(GetType(AdE.CondizioniPagamentoType), CStr(objReader("CODICECONDIZIONEPAGAMENTO"))), AdE.CondizioniPagamentoType)
                cliente.ADE_CodeModalitaPagamento = CType([Enum].Parse(GetType(AdE.ModalitaPagamentoType), CStr(objReader("CODICEMODALITAPAGAMENTO"))), AdE.ModalitaPagamentoType)
                cliente.ADE_SpecificaStabileOrganizzazione = CBool(objReader("SPECIFICASTABILEORGANIZZAZIONE"))
                cliente.ADE_STAORG_Via = CStr(objReader("STAORG_VIA"))
                cliente.ADE_STAORG_NumeroCivico = CStr(objReader("STAORG_NUMEROCIVICO"))
                cliente.ADE_STAORG_NomeComune = CStr(objReader("STAORG_NOMECOMUNE"))
                cliente.ADE_STAORG_CAP = CStr(objReader("STAORG_CAP"))
                cliente.ADE_STAORG_Provincia = CStr(objReader("STAORG_PROVINCIA"))
                cliente.ADE_STAORG_Nazione = CStr(objReader("STAORG_NAZIONE"))
                cliente.ADE_SpecificaRappresentanteFiscale = CBool(objReader("SPECIFICARAPPRESENTANTEFISCALE"))
                cliente.ADE_RAPFIS_Denominazione = CStr(objReader("RAPFIS_DENOMINAZIONE"))
                cliente.ADE_RAPFIS_Cognome = CStr(objReader("RAPFIS_COGNOME"))
                cliente.ADE_RAPFIS_Nome = CStr(objReader("RAPFIS_NOME"))
                cliente.ADE_RAPFIS_IdCodice = CStr(objReader("RAPFIS_IDCODICE"))
                cliente.ADE_RAPFIS_Nazione = CStr(objReader("RAPFIS_NAZIONE"))
                cliente.ADE_ASSOCIAZIONE = CBool(objReader("ASSOCIAZIONE"))
            End While
            objReader.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return cliente
    End Function
    ''' <summary>
    ''' Returns the town name for a town code through an output parameter of up to 50 characters.
    ''' Errors go back to the caller; getfullclientebycode catches them.
    ''' </summary>
    Private Function GetComuneByCode(ByVal code As String) As String
        Dim conn As SqlConnection = Nothing
        If IsNothing(conn) Then conn = New SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        ' The connection is opened before the Try, so a failure to open skips the KillConn in the
        ' Catch and reaches the caller directly.
        conn.Open()
        Dim comm As SqlCommand = conn.CreateCommand
        Dim param As New SqlParameter
        Try
            With comm
                .CommandText = "SP_SELECT_COMUNE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
                With param
                    .Direction = ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 50
                    ' The output parameter starts as an empty string; after execution it holds
                    ' whatever the procedure assigned.
                    .Value = ""
                End With

                .Parameters.Add(param)
                comm.ExecuteNonQuery()
                ' The connection is released as soon as the command has run; the output value
                ' stays readable on the parameter object afterwards.
                GestioneDB.KillConn(conn)
            End With
        Catch ex As Exception
            GestioneDB.KillConn(conn)
            ' Rethrows after closing the connection, so the caller's handler sees the failure.
            Throw ex
        End Try
        Return CStr(param.Value)

    End Function
    ''' <summary>
    ''' Works like GetComuneByCode but also passes tipo, which selects the town field to return: 1
    ''' for province and 2 for postal code at the one call site.
    ''' </summary>
    Private Function GetComune_Dati_ByCode(ByVal code As String, ByVal tipo As Integer) As String
        Dim conn As SqlConnection = Nothing
        If IsNothing(conn) Then conn = New SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        Dim comm As SqlCommand = conn.CreateCommand
        Dim param As New SqlParameter
        Try
            With comm
                .CommandText = "SP_SELECT_DATI_COMUNE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
                .Parameters.Add(New SqlParameter("@tipo", tipo))
                With param
                    .Direction = ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    ' The output is capped at 5 characters, enough for the postal code and
                    ' province values this file requests.
                    .Size = 5
                    .Value = ""
                End With

                .Parameters.Add(param)
                comm.ExecuteNonQuery()
                GestioneDB.KillConn(conn)
            End With
        Catch ex As Exception
            GestioneDB.KillConn(conn)
            Throw ex
        End Try
        Return CStr(param.Value)
    End Function
    ''' <summary>
    ''' Turns a payment code into its description through the same output-parameter pattern, with up
    ''' to 50 characters; the caller stores it in TipologiaPagamento.
    ''' </summary>
    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String
        Dim conn As SqlConnection = Nothing
        If IsNothing(conn) Then conn = New SqlConnection
        conn.ConnectionString = GestioneDB.CNS(0)
        conn.Open()
        Dim comm As SqlCommand = conn.CreateCommand
        Dim param As New SqlParameter
        Try
            With comm
                .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@code", code))
                With param
                    .Direction = ParameterDirection.Output
                    .ParameterName = "@value"
                    .SqlDbType = SqlDbType.VarChar
                    .Size = 50
                    .Value = ""
                End With

                .Parameters.Add(param)
                comm.ExecuteNonQuery()
                GestioneDB.KillConn(conn)
            End With
        Catch ex As Exception
            GestioneDB.KillConn(conn)
            Throw ex
        End Try
        ' A DBNull output from the procedure makes CStr throw here, outside the Try, so the
        ' exception goes to the caller.
        Return CStr(param.Value)
    End Function
End Class
