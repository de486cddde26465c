' Edits the lines of the open receipt and the receipt-level switches of the A012_Scontrino
' control, storing each change through stored procedures and then redrawing. The quantity, price
' and description setters share one pattern. They take the row ID from the grid's current index in
' _tbScontrino and call a Write* helper that opens the shared _conn field, runs one procedure and
' closes it. They then call FillConto for account _idCA, FirstRowSelected and
' VisualizzaArticoloSuDisplay, in that order. The emissioneDocumento property keeps its field and
' _chkEmettiDocumento in step and refuses to turn emission on while the customer is attached.
Imports System.Data.SqlClient
Imports Retail.DBG_COMMON


Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Variabili e proprietà"

#End Region

#Region "print and report"

    ''' <summary>
    ''' decremento un movimento impronta
    ''' </summary>
    ''' <param name="IDImpronta"></param>
    ''' <param name="variazione"></param>
    ''' <remarks></remarks>
    Private Sub movimentoConImpronta(IDImpronta As Integer, variazione As Decimal)
        ' Informazione configurazione
        Dim _ImpronteBiometricheGestioneCredito As Boolean = GetImpostazione_TipoIntero(DBG_IMPOSTAZIONI.IMPR_GESTIONEDEL_CREDITO, 0)

        ' The setting is read as an integer and converted to Boolean, so 0 skips the credit
        ' movement and any non-zero value records it.
        If _ImpronteBiometricheGestioneCredito = False Then Exit Sub

        ' This is a private connection, separate from the _conn field that the Write* helpers
        ' below open and close.
        Dim _connLocale As New SqlConnection
        Try
            _connLocale.ConnectionString = GestioneDB.CNS
            _connLocale.Open()

            ' vPar(1) declares two slots, filled in order by the two AddPar calls below.
            Dim vPar(1) As SqlParameter
            Call GestioneDB.AddPar_INArray(vPar, "@IDimpronta", DbType.Int32, IDImpronta)
            Call GestioneDB.AddPar_INArray_Decimal(vPar, "@variazione", DbType.Double, variazione)
            Dim tr As SqlTransaction = Nothing
            Call GestioneDB.EseguiSPInTransazione(_connLocale, tr, "SP_IMPRONTEBIOMETRICHE_INSERT_MOVIMENTO", vPar, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,, , _VG_errMode), True)
        End Try
        ' KillConn sits after the Try block, so it runs both after success and after an exception
        ' has been reported by the Catch.
        KillConn(_connLocale)
    End Sub

    'FINE print and report

#End Region
#Region "SACRO PROGRAMMA"
    ''' <summary>
    ''' The getter returns the stored flag. _chkEmettiDocumento_Click and switchModalitaSecondaria
    ''' both assign through this setter, so both are subject to its checks.
    ''' </summary>
    Public Property emissioneDocumento As Boolean
        Get
            Return _emissioneDocumento

        End Get
        Set(value As Boolean)
            Try
                'correzione per nullreference 15.04.2009
                If _VG_inizializzazioneAvvenuta = False Then
                    ' Before the initialisation flag is set, assignments are dropped, and both the
                    ' field and the checkbox keep their previous values.
                    Exit Property
                End If

                'if  modalità demo check superato e modalità spido  check superato e modalità cliente attaccato = mai
                If (DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) And value) = True Then
                    'esco xchè cliente attaccato e temo che un loop mi uccida
                    'accadeva che si cliccasse concludi mentre il cliente era attaccato e in particolari situazioni
                    'metteva anche in condizioni di emettere scontrini poichè questa 
                    'IF non veniva elaborata... 26.06.2013
                    Exit Property

                Else


                    ' Reached when the customer is not attached or value is False, because the
                    ' Boolean And refuses only the pair attached plus True. For example, attached
                    ' with False stores False, while attached with True changes nothing.
                    _emissioneDocumento = value
                    ' Writing Checked makes the checkbox show the stored value. When the
                    ' assignment is refused above, the checkbox is not touched.
                    _chkEmettiDocumento.Checked = _emissioneDocumento
                End If

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
#End Region
#Region "Eventi comuni"
    ''' <summary>
    ''' Wired to both Click and DoubleClick. Each event requests the opposite of what the checkbox
    ''' currently shows, going through the property so the attach check applies.
    ''' </summary>
    Private Sub _chkEmettiDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkEmettiDocumento.DoubleClick, _chkEmettiDocumento.Click
        Try
            If _chkEmettiDocumento.Checked Then
                emissioneDocumento = False
            Else
                emissioneDocumento = True
            End If
            ' REFOCUS runs after the request whether or not the property accepted it.
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "duplicazione scontrino"

    ''' <summary>
    ''' Write-only: the value is just kept in _fattImmediata for other members of the class to read.
    ''' </summary>
    Public WriteOnly Property FatturaImmediata() As _Strutture.DatiReportFATTURE_EMESSE
        Set(value As _Strutture.DatiReportFATTURE_EMESSE)
            _fattImmediata = value
        End Set

    End Property

    ''' <summary>
    ''' Write-only flag kept in _duplicazioneScontrino for other members of the class to read.
    ''' </summary>
    Public WriteOnly Property duplicazioneScontrino As Boolean
        Set(value As Boolean)
            Try
                _duplicazioneScontrino = value
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property
#End Region
#Region "SWITCH modalità secondaria"
    ''' <summary>
    ''' Clicking the total field toggles the customer attach state when the AUTOCONSUMO permission
    ''' is granted. Without that permission, and only when _VG_SCONTRINO_HoleInTouchScreen is set,
    ''' it runs the close-bill button handler instead.
    ''' </summary>
    Private Sub switchModalitaSecondaria(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtTotale.Click
        Try
            If _permessi.AUTOCONSUMO Then
                'se che sia abilitato dal cliente prima INFOSEC!!!!!!!!

                Dim NEW_STATO_ATTACH As Boolean

                'verifico che cliente abbia l'informazione sicura a seconda del tipo di software
                If Guardian._HandycapProgramma = True Then
                    ' When Guardian._HandycapProgramma is set, a detached customer cannot be
                    ' attached from here. Exit Try jumps to the REFOCUS call below, leaving the
                    ' attach state, pictures and emission unchanged.
                    If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) = False Then
                        Exit Try
                    End If
                End If

                ' The switch returns the new state, which drives the two pictures and emission.
                ' Attaching (True) shows the ON picture and sets emission to False, which the
                ' setter accepts because only True is blocked while attached. Detaching sets
                ' emission back to True.
                NEW_STATO_ATTACH = DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
                _picCliente_OFF.Visible = Not NEW_STATO_ATTACH
                _picCliente_ON.Visible = NEW_STATO_ATTACH
                emissioneDocumento = Not NEW_STATO_ATTACH

            Else
                If _VG_SCONTRINO_HoleInTouchScreen = True Then
                    ' The close-bill handler is called directly with Nothing for sender and e, so
                    ' it must not depend on them.
                    Call _btnChiudiConto_Click(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        'rimetti il fuoco
        REFOCUS(Nothing, Nothing)
    End Sub
#End Region
#Region "TASTI NUMERICI"


    ''' <summary>
    ''' Only buffers the confirmed value and its two flags; other code reads _bufferTastierino and
    ''' the related fields afterwards.
    ''' </summary>
    Public Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
            _bufferInPercentualeTastierino = inPercentuale
            _bufferSuSingoloTastierino = suSingolo
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Intermediate changes while typing are ignored; the handler body is empty.
    ''' </summary>
    Public Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A cancellation is recorded only as a flag; the value buffers keep whatever they held.
    ''' </summary>
    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region
#Region "TASTI NUMERICI PWD"
    ''' <summary>
    ''' The confirmed password is only stored in _bufferTastierinoPWD, to be read by other code.
    ''' </summary>
    Public Sub RicezioneDaTastierinoPWD(ByVal password As String) Handles _tastNumPWD.valoreConfermato
        Try
            _bufferTastierinoPWD = password
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' A password-keypad cancellation is recorded as a flag, leaving _bufferTastierinoPWD as it
    ''' was.
    ''' </summary>
    Public Sub ImmissioneAnnullataDaTastierinoPWD() Handles _tastNumPWD.annullamento
        Try
            _bufferAnnulloTastierinoPWD = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' This is the remote-control increment. The 0 passed as quantity is discarded, because
    ''' incrementaDiUno makes the callee use the current quantity plus one (2 becomes 3).
    ''' rimuoviFidelity runs here and again inside the callee.
    ''' </summary>
    Public Sub CTRLREMOTO_AumentaDiUno()
        Try
            '26.05.2012
            rimuoviFidelity()

            ImpostaQuantitaArticoloCorrente(0, True) ' 1 + quantita non con enter of course come sempre

            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "SCONTRINO - COMANDI"
#Region "TASTIERINO"

#Region "COMANDI SU RIGA"

#Region "QUANTITA"
    ''' <summary>
    ''' imposta la quantità byIDRiga
    ''' </summary>
    ''' <param name="qta"></param>
    ''' <remarks></remarks>

    Public Sub ImpostaQuantitaByIDRiga(ByVal IDRiga As Integer, ByVal qta As Decimal)
        ' The row is addressed directly by ID, so unlike the current-row variant no grid selection
        ' is needed and an empty grid is not checked.
        Try

            '26.05.2012
            rimuoviFidelity()


            ' The quantity is rounded to 8 decimals with halves away from zero before the
            ' decimal(18,9) parameter receives it. For example, 1.234567895 becomes 1.2345679 and
            ' -0.000000005 becomes -0.00000001.
            qta = Math.Round(qta, 8, MidpointRounding.AwayFromZero)

            WriteNewQuantita(IDRiga, qta)

            ' FillConto rebuilds account _idCA so the grid shows the stored quantity; only then
            ' are the selection and the display updated.
            FillConto(_idCA, False)
            'evidenziamo la prima riga libera
            FirstRowSelected()
            '3)devo evidenziare su display la riga corrente
            VisualizzaArticoloSuDisplay()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' imposta la quantità dell'articolo corrente oppure lo incrementa di uno
    ''' </summary>
    ''' <param name="qta"></param>
    ''' <param name="incrementaDiUno"></param>
    ''' <remarks></remarks>
    Public Sub ImpostaQuantitaArticoloCorrente(ByVal qta As Decimal, ByVal incrementaDiUno As Boolean)
        Try
            '26.05.2012
            rimuoviFidelity()

            ' Rounding happens before the empty check and the increment. With incrementaDiUno the
            ' rounded argument is replaced, and the new value is not rounded again.
            qta = Math.Round(qta, 8, MidpointRounding.AwayFromZero)
            If Me._gridDataNEW.Rows.Count = 0 Then Exit Sub
            ' The grid's CurrentRow index is used to index _tbScontrino.Rows, which relies on the
            ' grid listing the table rows in the same order.
            Dim i As Integer = Me._gridDataNEW.CurrentRow.Index

            'riporto le colonne
            Dim selectedRow As Integer
            Dim dataGridViewRows As DataRowCollection
            Dim IDRiga As Long

            selectedRow = i
            dataGridViewRows = _tbScontrino.Rows
            IDRiga = dataGridViewRows(i).Item("IDRIGA")

            If incrementaDiUno = True Then
                ' For example, QUANTITA 2.5 gives 3.5. The column is added to 1 through late
                ' binding, so a DBNull there raises an exception that the Catch reports.
                qta = dataGridViewRows(i).Item("QUANTITA") + 1
            End If

            WriteNewQuantita(IDRiga, qta)
            FillConto(_idCA, False)
            'evidenziamo la prima riga libera
            FirstRowSelected()
            '3)devo evidenziare su display la riga corrente
            VisualizzaArticoloSuDisplay()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This is the quantity writer. It reuses the class-level _conn, creating it when Nothing, and
    ''' sends the row ID, the quantity as decimal(18,9) and the one-shot inhibit flag.
    ''' </summary>
    Private Sub WriteNewQuantita(ByVal IDRiga As Long, ByVal quantita As Decimal)
        Dim command As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            ' SqlConnection accepts a new connection string only while closed, so each call relies
            ' on the previous one having closed _conn in its Finally.
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            command = _conn.CreateCommand
            With command
                .CommandText = "SP_UPDATE_QTA_RIGA"
                .CommandType = CommandType.StoredProcedure

                AddParameter(command, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt)
                command.Parameters.Add(GetParDecimal__IN("@quantita", quantita, 18, 9))
                ' The current trigger_INIBISCIPROXCOMANDA value is copied into the parameter first
                ' and then cleared, so it affects only this update. It is cleared even if
                ' ExecuteNonQuery then fails.
                AddParameter(command, "@inibisciComanda", ParameterDirection.Input, Me.trigger_INIBISCIPROXCOMANDA, SqlDbType.Bit)
                'reset del trigger inibitore all'accodamento della prox riga...
                Me.trigger_INIBISCIPROXCOMANDA = False

                .ExecuteNonQuery()

            End With
            ' The quantity keypad is reset only after a successful update; on failure the Catch
            ' skips this line.
            RESET_TASTIERINO_QUANTITA()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,, , _VG_errMode), True)
        Finally
            ' KillConn in Finally runs on success and failure alike.
            KillConn(_conn)

        End Try
    End Sub

#End Region
#Region "PREZZO UNITARIO"


    ''' <summary>
    ''' Unlike the quantity setters, there is no rounding and no rimuoviFidelity call here. The
    ''' price goes unchanged into a decimal(18,9) parameter, which keeps up to 9 digits after the
    ''' point.
    ''' </summary>
    Public Sub ImpostaPrezzoByIDRiga(ByVal IDRiga As Integer, ByVal prezzo As Decimal)
        Try

            WriteNewPrezzo(IDRiga, prezzo)
            FillConto(_idCA, False)
            'evidenziamo la prima riga libera
            FirstRowSelected()
            '3)devo evidenziare su display la riga corrente
            VisualizzaArticoloSuDisplay()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
  
    ''' <summary>
    ''' imposta il prezzo unitario dell'articolo corrente
    ''' </summary>
    ''' <param name="prezzo"></param>
    ''' <remarks></remarks>
    Public Sub ImpostaPrezzoArticoloCorrente(ByVal prezzo As Decimal)
        ' This uses the same current-row lookup as ImpostaQuantitaArticoloCorrente; an empty grid
        ' leaves everything unchanged.
        Try
            If Me._gridDataNEW.Rows.Count = 0 Then Exit Sub
            Dim i As Integer = Me._gridDataNEW.CurrentRow.Index

            'riporto le colonne
            Dim selectedRow As Integer
            Dim dataGridViewRows As DataRowCollection
            Dim IDRiga As Long

            selectedRow = i
            dataGridViewRows = _tbScontrino.Rows
            IDRiga = dataGridViewRows(i).Item("IDRIGA")

            WriteNewPrezzo(IDRiga, prezzo)
            FillConto(_idCA, False)
            'evidenziamo la prima riga libera
            FirstRowSelected()
            '3)devo evidenziare su display la riga corrente
            VisualizzaArticoloSuDisplay()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors WriteNewQuantita but sends no inhibit flag, so trigger_INIBISCIPROXCOMANDA keeps its
    ''' value. On success it resets the quantity keypad.
    ''' </summary>
    Private Sub WriteNewPrezzo(ByVal IDRiga As Long, ByVal prezzo As Decimal)
        Dim command As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            ' The connection string is reassigned here as well, which requires _conn to be closed
            ' at this point.
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            command = _conn.CreateCommand
            With command
                .CommandText = "SP_UPDATE_PREUNI_RIGA"
                .CommandType = CommandType.StoredProcedure

                AddParameter(command, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt)
                command.Parameters.Add(GetParDecimal__IN("@prezzounitario", prezzo, 18, 9))

                .ExecuteNonQuery()
            End With
            RESET_TASTIERINO_QUANTITA()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,, , _VG_errMode), True)
        Finally
            KillConn(_conn)

        End Try
    End Sub
#End Region
#Region "DESCRIZIONE"

    ''' <summary>
    ''' imposta il prefisso della descrizione (es. COPPIA [3 spazi] ENTRECOTE alla...)
    ''' </summary>
    ''' <param name="prefisso"></param>
    ''' <remarks></remarks>
    Public Sub ImpostaPrefissoRigaCorrente(ByVal prefisso As String)
        ' Inserts prefisso after the first 21 characters of the current description. With
        ' "ABCDEFGHIJKLMNOPQRSTUVWXY" the result is "ABCDEFGHIJKLMNOPQRSTU", then prefisso, then
        ' "VWXY". With 21 characters or fewer, Mid from 22 returns an empty string and prefisso is
        ' simply appended.
        Try
            If Me._gridDataNEW.Rows.Count = 0 Then Exit Sub
            Dim i As Integer = Me._gridDataNEW.CurrentRow.Index

            'riporto le colonne
            Dim selectedRow As Integer
            Dim dataGridViewRows As DataRowCollection
            Dim IDRiga As Long
            Dim descrizione As String

            selectedRow = i
            dataGridViewRows = _tbScontrino.Rows
            descrizione = dataGridViewRows(i).Item("DESCRIZIONE")
            IDRiga = dataGridViewRows(i).Item("IDRIGA")

            'MID COME ISTRUZIONE RITORNA UNA PORZIONE D STRINGA.

            WriteNewDescrizione(IDRiga, Mid(descrizione, 1, 21) + prefisso + Mid(descrizione, 22), False)

            ' The price is left as it is, unlike ImpostaDescrizioneArticoloCorrente, and the
            ' prefix write passes False for aggDataInibition.
            FillConto(_idCA, False)
            'evidenziamo la prima riga libera
            FirstRowSelected()
            '3)devo evidenziare su display la riga corrente
            VisualizzaArticoloSuDisplay()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub ImpostaDescrizioneByIDRiga(ByVal IDRiga As Integer, ByVal descrizione As String)
        Try
            ' Although the row is located by ID below, an empty grid still ends the call early.
            If Me._gridDataNEW.Rows.Count = 0 Then Exit Sub
            Dim i As Integer = Me._gridDataNEW.CurrentRow.Index


            'riporto le colonne
            Dim selectedRow As Integer
            Dim dataGridViewRows As DataRowCollection
            Dim descrOLD As String

            selectedRow = i
            dataGridViewRows = _tbScontrino.Rows
            ' The first 21 characters of the description of the row with this IDRiga are kept,
            ' and everything after them is replaced by descrizione.
            descrOLD = Nothing
            For Each r As DataRow In dataGridViewRows
                ' Every row is scanned and its IDRIGA compared as Long; if two rows matched, the
                ' last one's description would be used.
                If CLng(r.Item("IDRIGA")) = IDRiga Then descrOLD = r.Item("DESCRIZIONE")
            Next
            ' When no row carries this ID, nothing is written and nothing is redrawn.
            If descrOLD Is Nothing Then Exit Sub

            'MID COME ISTRUZIONE RITORNA UNA PORZIONE D STRINGA.

            WriteNewDescrizione(IDRiga, Mid(descrOLD, 1, 21) + descrizione, False)

            ' As with the prefix, this by-ID write passes False for aggDataInibition and leaves
            ' the price unchanged.
            FillConto(_idCA, False)

            'evidenziamo la prima riga libera
            FirstRowSelected()
            '3)devo evidenziare su display la riga corrente
            VisualizzaArticoloSuDisplay()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' imposta la descrizione dell'articolo corrente (non si adattano i prezzi in automatico)
    ''' </summary>
    ''' <param name="descrizione"></param>
    ''' <remarks></remarks>
    Public Sub ImpostaDescrizioneArticoloCorrente(ByVal descrizione As String, ByVal aggDataInibition As Boolean)
        ' Keeps the unit price in line with the variants named in the description. The variant
        ' total of the new text minus that of the old one is added to EURO. For example, with
        ' price 5.00, old variants 1.00 and new 1.50, the difference is 0.50 and 5.50 is written.
        ' Dropping every variant (new 0) gives 4.00.
        Try
            If Me._gridDataNEW.Rows.Count = 0 Then Exit Sub
            Dim i As Integer = Me._gridDataNEW.CurrentRow.Index

            'riporto le colonne
            Dim selectedRow As Integer
            Dim dataGridViewRows As DataRowCollection
            Dim IDRiga As Long

            Dim descrOLD As String
            Dim prezzoOLD As Decimal

            selectedRow = i
            dataGridViewRows = _tbScontrino.Rows
            descrOLD = dataGridViewRows(i).Item("DESCRIZIONE")
            prezzoOLD = dataGridViewRows(i).Item("EURO")
            IDRiga = dataGridViewRows(i).Item("IDRIGA")

            'devo ragionare anche dalla descrizione vecchia
            Dim prezzoVariantiVECCHIA As Decimal = GetPrezzoTotaleVariantiByDescrizione(descrOLD)
            'devo ragionare anche dalla descrizione nuova
            Dim prezzoVariantiNUOVA As Decimal = GetPrezzoTotaleVariantiByDescrizione(descrizione)
            Dim differenza As Decimal = prezzoVariantiNUOVA - prezzoVariantiVECCHIA

            ' When both variant totals match, the price is not written at all. The price and
            ' description go through separate helpers that each catch their own errors, so a
            ' failed price write does not stop the description write.
            If differenza <> 0 Then
                differenza += prezzoOLD
                'faccio update prezzo riga
                WriteNewPrezzo(IDRiga, differenza)
            End If
            WriteNewDescrizione(IDRiga, descrizione, aggDataInibition)
            FillConto(_idCA, False)
            'evidenziamo la prima riga libera
            FirstRowSelected()
            '3)devo evidenziare su display la riga corrente
            VisualizzaArticoloSuDisplay()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This is the description writer for all three description setters. It sends the text as
    ''' varchar(1000) and the caller's aggDataInibition as a bit, and resets the quantity keypad on
    ''' success.
    ''' </summary>
    Private Sub WriteNewDescrizione(ByVal IDRiga As Long, ByVal descrizione As String, ByVal aggDataInibition As Boolean)
        Dim command As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            command = _conn.CreateCommand
            With command
                .CommandText = "SP_UPDATE_DESC_RIGA"
                .CommandType = CommandType.StoredProcedure

                AddParameter(command, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt)
                AddParameter(command, "@descrizione", ParameterDirection.Input, descrizione, SqlDbType.VarChar, 1000)
                AddParameter(command, "@aggDataInibition", ParameterDirection.Input, aggDataInibition, SqlDbType.Bit)

                .ExecuteNonQuery()
            End With
            RESET_TASTIERINO_QUANTITA()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,, , _VG_errMode), True)
        Finally
            KillConn(_conn)

        End Try
    End Sub
#End Region
#Region "IDSPLITGEMELLA"
    ''' <summary>
    ''' Stores IDSPLITGEMELLA_Value on the current row through its own connection opened from CNS,
    ''' passing Nothing as the transaction. No FillConto follows, so the grid is not redrawn here.
    ''' </summary>
    Public Sub WriteNewIDSPLITGEMELLA_RIGA_IMPROPRIO_ArticoloCorrente(ByVal IDSPLITGEMELLA_Value As Long)

        Dim _sqlLetturaConn As New SqlConnection

        Try
            'riporto le colonne
            Dim selectedRow As Integer
            Dim dataGridViewRows As DataRowCollection
            Dim IDRiga As Long

            ' This check sits inside Try, so Finally still calls KillConn on the connection even
            ' though it was never opened.
            If Me._gridDataNEW.Rows.Count = 0 Then Exit Sub

            selectedRow = Me._gridDataNEW.CurrentRow.Index
            dataGridViewRows = _tbScontrino.Rows
            IDRiga = dataGridViewRows(selectedRow).Item("IDRIGA")

            _sqlLetturaConn.ConnectionString = CNS
            _sqlLetturaConn.Open()

            ' MyPar(1) declares two slots, filled in order by the two AddPar calls below.
            Dim MyPar(1) As SqlParameter
            Call AddPar_INArray(MyPar, "@IDRiga", DbType.Int64, IDRiga)
            Call AddPar_INArray(MyPar, "@IDSPLITGEMELLA_Value", DbType.Int64, IDSPLITGEMELLA_Value)
            EseguiSPInTransazione(_sqlLetturaConn, Nothing, "SP_UPDATE_IDSPLITGEMELLA_RIGA_IMPROPRIO", MyPar, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,, , _VG_errMode), True)
        Finally
            KillConn(_sqlLetturaConn)
        End Try
    End Sub

#End Region
#Region "VARIAZIONI"
#Region "Maggiorazione"
    ''' <summary>
    ''' The surcharge and discount buttons share one procedure and differ only in its Boolean: False
    ''' here, True for _btnSconto.
    ''' </summary>
    Private Sub _btnMaggiorazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnMaggiorazione.Click
        Try
            VARIAZIONIProceduraCalcoloControlloInserimento(False)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "Sconto"
    Private Sub _btnSconto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnSconto.Click
        Try
            VARIAZIONIProceduraCalcoloControlloInserimento(True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "Variazione su Totale Assoluta"

    ''' <summary>
    ''' Only a non-zero absolute total variation can be removed, and only after the user confirms.
    ''' Assigning Nothing sets it to its type's default value, then FillConto redraws the account.
    ''' </summary>
    Private Sub _lblScontoSuTOT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblScontoSuTOT.Click
        'se l'utente clicca sulla variazione su tot assoluta
        Try
            If _matriceConti(_idCA).VARSUTOTAssoluta <> 0 Then
                If Msg.Question("Rimuovere la variazione su Totale?", True, 0) Then
                    _matriceConti(_idCA).VARSUTOTAssoluta = Nothing
                    FillConto(_idCA, False)
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
#Region "VARIAZIONI PRODOTTO SINGOLO"
    ''' <summary>
    ''' Turns the current row into a gift by writing a variation equal to minus its price times
    ''' quantity. It requires the VENDITA_SCONTO permission and a non-empty grid.
    ''' </summary>
    Public Sub VARIAZIONIProceduraRemotaOmaggioProdotto()
        Try


            If _permessi.VENDITA_SCONTO = False Then
                Exit Sub
            End If

            If Me._gridDataNEW.Rows.Count = 0 Then Exit Sub

            '26.05.2012
            rimuoviFidelity()


            'riporto le colonne
            Dim selectedRow As Integer
            Dim dataGridViewRows As DataRowCollection
            Dim codArticolo As String
            Dim varV As Decimal
            Dim IDRIGA As Long
            Dim totaleDaApplicare As Decimal, totaleUnitario As Decimal
            Dim articoloReso As Boolean

            'variazione normale...
            selectedRow = Me._gridDataNEW.CurrentRow.Index
            dataGridViewRows = _tbScontrino.Rows
            IDRIGA = dataGridViewRows(selectedRow).Item("IDRIGA")
            codArticolo = dataGridViewRows(selectedRow).Item("CODARTICOLO")
            varV = dataGridViewRows(selectedRow).Item("VAR")
            ' The row total is EURO × QUANTITA + VAR, each column value converted to text and
            ' parsed with the current culture. For example, 2 × 1.50 + 0 gives 3.00.
            totaleDaApplicare = (Decimal.Parse(dataGridViewRows(selectedRow).Item("EURO")) * Decimal.Parse(dataGridViewRows(selectedRow).Item("QUANTITA"))) + Decimal.Parse(dataGridViewRows(selectedRow).Item("VAR"))


            articoloReso = If(Decimal.Parse(dataGridViewRows(selectedRow).Item("EURO")) < 0, True, False)

            ' The negated total, checked by VARIAZIONIControlloSuSingolo against the article and
            ' the account's customer, is the amount that brings the row to zero. Nothing is
            ' written when the check fails.
            totaleUnitario = -totaleDaApplicare

            'quando OMAGGIO PRODOTTO
            '     1x1,50   = 1,50
            'poi sconto 
            'Quando applicato
            '     1x0,00   = 0,00 + (-1,50 + 1,50)

            If VARIAZIONIControlloSuSingolo(totaleDaApplicare, totaleUnitario, codArticolo, _matriceConti(_idCA).codiceCliente) = False Then Exit Sub

            ' The stored VAR is added back so the value sent covers the whole row. For example,
            ' price 2.00, quantity 1 and VAR -0.50 give a total of 1.50, negated to -1.50, plus
            ' -0.50 = -2.00, which equals minus price times quantity.
            totaleUnitario += varV ' aggiungiamo la variazione memorizzata

            VARIAZIONIInserisciSuSingolo(IDRIGA, totaleUnitario)
            ' FillConto redraws the account after the variation is stored.
            FillConto(_idCA, False)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region


#End Region
#End Region
#End Region
#End Region
End Class
