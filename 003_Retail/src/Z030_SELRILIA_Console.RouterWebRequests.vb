' Partial code of the console user control: the map-mode and sprite enums, the preconto button,
' the structure and helpers for queued web requests, and the map-switch handler. The preconto path
' asks for a receipt ID for the current impegno, records the print in the database, then has the
' parent form print it. Web requests are held as structures in _WEB_SELRILIA_REQUESTS_LIST and
' updated by whole-value replacement, while DataTables are turned into JSON or into a "}"/"]"
' delimited text. Switching map hides the in-memory impegno objects, loads the chosen map, then
' reloads the impegno that was current before the switch.
Imports SOLLANIA


Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

#Region "ENUMS MAPPA E PRECONTO"

    Private Enum EGE_MouseMode
        NEW_Spento
        NEW_InfoScroll
        NEW_InserimentoOggetto
        NEW_EliminazioneOggetto
        NEW_DragAndDrop
        NEW_Rinomina
        NEW_SelezioneSettore
        NEW_ImpegniSelezioneAdditiva

        Selezione
        SelezioneSingola
        SelezioneMultipla
        SelezioneSingolaScroll
    End Enum

    ''' <summary>
    ''' ModeIMPEGNI and ModeEDITOR take 1 and 2 from implicit numbering, so inserting a member
    ''' before them shifts their values.
    ''' </summary>
    Private Enum SELRILIA_ModalitaFunzionamento
        ModeNORMAL = 0
        ModeIMPEGNI
        ModeEDITOR
    End Enum

    ' Tipi di oggetto della mappa (ID_OBJ_TYPE): 1-4 come in GET_DESC_OBJ_MAP, gli ornamenti
    ' hanno le texture fisse 101 e 102 di DECODER_OBJ_STATE_TYPE_TO_TEXTURE
    Private Enum EGE_SpriteType As Short
        OMBRELLONE = 1
        TENDA = 2
        CABINA = 3
        PARCHEGGIO = 4
        CAS_ORNAMENTO = 101
        CAS_ORNAMENTO_2 = 102
    End Enum

    ' Texture degli ombrelloni (tipo 1, base 30) restituite da DECODER_OBJ_STATE_TYPE_TO_TEXTURE:
    ' l'ordine e quello di _TEXTURE_LIST (OmbVer, OmbBlu, OmbRos, OmbGia, OmbGri, OmbAra)
    Private Enum GOBackColor As Short
        VERDE = 30
        BLU = 31
        ROSSO = 32
        GIALLO = 33
        GRIGIO = 34
        CIANO = 35
    End Enum


    ''' <summary>
    ''' Does nothing without a current impegno; a returned ID of -1 or less is treated as failure
    ''' and nothing is recorded or printed.
    ''' </summary>
    Private Sub _btn_SELRILIA_Preconto_N_Click(sender As Object, e As EventArgs) Handles _btn_SELRILIA_Preconto_N.Click
        Try
            If GETIDIMPEGNOCORRENTE() = "" Then Exit Sub
            Dim ID_CONTO As Integer = INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(GETIDIMPEGNOCORRENTE(), False)
            If ID_CONTO > -1 Then
                MemorizzaStampaPrecontoAvvenuta(ID_CONTO)
                ' The print is recorded before it is sent; if Parent is not an A010_Principale the
                ' cast throws and the error is shown through Msg.Err.
                DirectCast(Parent, A010_Principale).A180_MapTouch1_MAPTOUCH_Stampa_preconto(ID_CONTO)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps exactly one PRECONTIEMESSI_CONTI row per account by deleting any existing match and
    ''' inserting again in one batch, so repeated prints do not duplicate rows.
    ''' </summary>
    Private Sub MemorizzaStampaPrecontoAvvenuta(ID As Long)
        Dim conn As New SqlClient.SqlConnection
        Dim comm As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = CNS(0)
            conn.Open()
            comm = conn.CreateCommand

            ' The ID is zero-padded to six digits: 42 gives "COMM000042", while 1234567 keeps all
            ' its digits and gives "COMM1234567".
            Dim CODPOSTAZIONE As String = "COMM" & Format(ID, "000000")
            With comm
                .CommandText = "DELETE PRECONTIEMESSI_CONTI WHERE ID = @ID AND CODPOSTAZIONE = @CODPOSTAZIONE;"
                ' The INSERT names no columns, so it depends on the table having exactly three
                ' columns in this order, the last receiving 1.
                .CommandText += "INSERT INTO PRECONTIEMESSI_CONTI VALUES(@ID,@CODPOSTAZIONE,1);"
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@ID", ID)
                .Parameters.AddWithValue("@CODPOSTAZIONE", CODPOSTAZIONE)
            End With
            comm.ExecuteNonQuery()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on success and failure alike, so the connection is released even when the batch
            ' throws.
            KillConn(conn)
        End Try
    End Sub

    Private Sub _chkSinglePlanning_CheckedChanged(sender As Object, e As EventArgs) Handles _chkSinglePlanning.CheckedChanged
        ' Flips the current visibility instead of reading Checked, so the box and the check state
        ' only match if nothing else changes Visible.
        Me._rtbOUTPUT.Visible = Not Me._rtbOUTPUT.Visible
    End Sub


#End Region


#Region "ROUTER"

    ''' <summary>
    ''' Filled from a stored request row; the INTERNAL_ fields are local bookkeeping, with the
    ''' execution result written by WEB_UpdateExecutionFlagToRequestsList.
    ''' </summary>
    Private Structure _WEB_SELRILIA_REQUEST
        'ELENCO DEI CAMPI PRESENTI SUL DB
        Public REQUEST_ID As Long
        Public SESSION_ID As String
        Public USER_ID As String

        Public REQUEST_TYPE As String
        Public DATA_1 As DateTime
        Public DATA_2 As DateTime
        Public DATA_3 As DateTime
        Public VARCHAR_1 As String
        Public VARCHAR_2 As String
        Public VARCHAR_3 As String
        Public VARCHAR_4 As String
        Public DECIMAL_1 As Decimal
        Public DECIMAL_2 As Decimal

        Public INTEGER_1 As Integer
        Public INTEGER_2 As Integer

        Public RESPONSE As Integer
        Public CREATED_AT As DateTime
        Public UPDATED_AT As DateTime

        ' CAMPI AGGIUNTIVI PER USO INTERNO
        Public INTERNAL_DATA_RICEZIONE As DateTime
        Public INTERNAL_ESEGUITO As Integer

        Public INTERNAL_ESEGUITO_UNCODED As String
    End Structure

    ''' <summary>
    ''' Copies every field of the element at the given index, replaces only INTERNAL_ESEGUITO and
    ''' INTERNAL_ESEGUITO_UNCODED, and writes the whole value back; an index out of range throws to
    ''' the caller.
    ''' </summary>
    Private Sub WEB_UpdateExecutionFlagToRequestsList(indiceRichiestaNonEseguita As Integer, nuovoValore As Integer, resultUncoded As String)
        Try
            ' Modo migliore per trattare le structure: ricopiare e modificare in toto.
            Dim newRec As New _WEB_SELRILIA_REQUEST
            newRec.REQUEST_ID = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).REQUEST_ID
            newRec.SESSION_ID = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).SESSION_ID
            newRec.USER_ID = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).USER_ID

            newRec.REQUEST_TYPE = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).REQUEST_TYPE
            newRec.DATA_1 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).DATA_1
            newRec.DATA_2 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).DATA_2
            newRec.DATA_3 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).DATA_3
            newRec.VARCHAR_1 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).VARCHAR_1
            newRec.VARCHAR_2 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).VARCHAR_2
            newRec.VARCHAR_3 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).VARCHAR_3
            newRec.VARCHAR_4 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).VARCHAR_4
            newRec.DECIMAL_1 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).DECIMAL_1
            newRec.DECIMAL_2 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).DECIMAL_2
            newRec.INTEGER_1 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).INTEGER_1
            newRec.INTEGER_2 = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).INTEGER_2
            newRec.RESPONSE = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).RESPONSE
            newRec.CREATED_AT = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).CREATED_AT
            newRec.UPDATED_AT = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).UPDATED_AT
            newRec.INTERNAL_DATA_RICEZIONE = _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita).INTERNAL_DATA_RICEZIONE
            newRec.INTERNAL_ESEGUITO = nuovoValore

            newRec.INTERNAL_ESEGUITO_UNCODED = resultUncoded


            ' The structure is a value type, so this write-back is what makes the new flag visible
            ' in the collection; editing newRec alone would change nothing stored.
            _WEB_SELRILIA_REQUESTS_LIST(indiceRichiestaNonEseguita) = newRec


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each row becomes a dictionary keyed by trimmed column name, so an empty table yields "[]"
    ''' and two names that trim to the same text make Add throw.
    ''' </summary>
    Private Function WEB_GetJson(dt As DataTable) As String
        Dim ris As String = "#ERR 0"

        Try
            Dim parentRow As List(Of Dictionary(Of String, Object)) = New List(Of Dictionary(Of String, Object))()
            Dim childRow As Dictionary(Of String, Object) = Nothing

            For Each rows As DataRow In dt.Rows
                childRow = New Dictionary(Of String, Object)()
                For Each col As DataColumn In dt.Columns
                    childRow.Add(col.ColumnName.Trim(), rows(col))
                Next
                parentRow.Add(childRow)
            Next

            Dim jsSerializer As System.Web.Script.Serialization.JavaScriptSerializer = New System.Web.Script.Serialization.JavaScriptSerializer()
            ris = jsSerializer.Serialize(parentRow)

        Catch ex As Exception
            ' Any failure, including the serializer's maximum JSON length, comes back as text
            ' starting with "#ERR " rather than as an exception.
            ris = "#ERR " & ex.Message
        End Try

        Return ris
    End Function


    ''' <summary>
    ''' Emits columns 1 to Count-2 followed by "}", then the last column followed by "]", skipping
    ''' column 0: a 4-column row a,b,c,d becomes "b}c}d]".
    ''' </summary>
    Private Function WEB_GetCSV(dt As DataTable) As String
        Dim ris As String = "#ERR 0"
        Try
            Dim csv As String
            csv = ""

            For i = 0 To dt.Rows.Count - 1
                For j = 1 To dt.Columns.Count - 2
                    Select Case j
                        ' Column 7 must convert to an integer; a stored 12 is written as 7, and a
                        ' non-numeric value ends the whole conversion with "#ERR ".
                        Case 7
                            csv += (CInt(dt.Rows(i)(j)) - 5).ToString & "}"
                        Case 15
                            ' Column 15 is replaced by the texture from
                            ' DECODER_OBJ_STATE_TYPE_TO_TEXTURE using column 3 as first argument;
                            ' with fewer than 17 columns this case is never reached.
                            csv += DECODER_OBJ_STATE_TYPE_TO_TEXTURE(dt.Rows(i)(3), dt.Rows(i)(15)).ToString & "}"
                        Case Else
                            csv += dt.Rows(i)(j).ToString & "}"
                    End Select
                Next
                csv &= dt.Rows(i)(dt.Columns.Count - 1).ToString & IIf(i = dt.Rows.Count - 1, "]", "]")
            Next

            ris = csv

        Catch ex As Exception
            ris = "#ERR " & ex.Message
        End Try

        Return ris
    End Function

#End Region

    ''' <summary>
    ''' When the control is disposed the synchronised selection for Postazione is reset and the map
    ''' resynchronised; errors are shown, not rethrown.
    ''' </summary>
    Private Sub Z030_SELRILIA_Console_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try
            SELEZIONE_SINCRONIZZATA_RESET(Postazione)
            SELRILIA_SINCRONIZZA_MAPPA()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the output box clears it.
    ''' </summary>
    Private Sub _rtbOUTPUT_Click(sender As Object, e As EventArgs) Handles _rtbOUTPUT.Click
        Try
            Me._rtbOUTPUT.Text = ""
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn_SELRILIA_MappaX_Click(sender As System.Object, e As System.EventArgs) Handles _btn_SELRILIA_Mappa1.Click, _btn_SELRILIA_Mappa2.Click, _btn_SELRILIA_Mappa3.Click, _btn_SELRILIA_Mappa4.Click
        Try
            ' Saved before anything is reset so the same impegno can be reopened on the new map;
            ' if _ImpegniQueen is Nothing this throws and the handler stops at Msg.Err.
            Dim _OldCurrentIDImpegno As String = _ImpegniQueen.ID.Trim

            If Not IsNothing(_ImpegniOggettiQueen) Then
                ' Marks every loaded impegno object as logically deleted so they are no longer
                ' treated as live while the map changes.
                For i As Integer = 0 To UBound(_ImpegniOggettiQueen)
                    If Not _ImpegniOggettiQueen(i).LOGICALDELETED Then
                        _ImpegniOggettiQueen(i).LOGICALDELETED = True
                    End If
                Next
            End If
            _PE.DESELEZIONA_SPRITES()

            SELRILIA_IMPEGNI_AGGIORNA_DATI()

            ' Calls the "today" handler with Nothing arguments, so that handler must not use
            ' sender or e.
            _lblOGGI_Click(Nothing, Nothing)

            ' The map number is the 20th character of the button name: "_btn_SELRILIA_Mappa" is 19
            ' characters, so "_btn_SELRILIA_Mappa3" gives 3. Renaming these buttons or adding a map
            ' past 9 breaks this parse.
            Dim A As Integer = CInt(Mid(DirectCast(sender, System.Windows.Forms.Control).Name, 20, 1))

            _SELRILIA_ACTUAL_MAP = A

            REMOTE_MAPPA_DB_LOAD()

            ' The selected map's button turns yellow with black text and the other three return to
            ' dark grey with white text.
            _btn_SELRILIA_Mappa1.ForeColor = IIf(A = 1, Color.Black, Color.White)
            _btn_SELRILIA_Mappa1.BackColor = IIf(A = 1, Color.Yellow, SystemColors.ControlDarkDark)

            _btn_SELRILIA_Mappa2.ForeColor = IIf(A = 2, Color.Black, Color.White)
            _btn_SELRILIA_Mappa2.BackColor = IIf(A = 2, Color.Yellow, SystemColors.ControlDarkDark)

            _btn_SELRILIA_Mappa3.ForeColor = IIf(A = 3, Color.Black, Color.White)
            _btn_SELRILIA_Mappa3.BackColor = IIf(A = 3, Color.Yellow, SystemColors.ControlDarkDark)

            _btn_SELRILIA_Mappa4.ForeColor = IIf(A = 4, Color.Black, Color.White)
            _btn_SELRILIA_Mappa4.BackColor = IIf(A = 4, Color.Yellow, SystemColors.ControlDarkDark)

            _SELRILIA_ImpegnoSelezionatoHome = _OldCurrentIDImpegno.Trim()

            ' With no impegno open before the switch, nothing is reloaded and the objects stay
            ' marked as deleted.
            If _SELRILIA_ImpegnoSelezionatoHome <> "" Then

                _ImpegniQueen = Nothing
                _ImpegniQueen = New Queen(_ImpegniTableName, _SELRILIA_ImpegnoSelezionatoHome)

                ' The DAL and AL dates are restored only if the saved ID still loads a record.
                If _ImpegniQueen.ID <> "" Then
                    SELRILIA_DATA_DAL(True) = _ImpegniQueen("DAL")
                    SELRILIA_DATA_AL(True) = _ImpegniQueen("AL")
                End If
                _ImpegniOggettiQueen = Nothing

                ' Rebuilds the object array from the objects table filtered by IDIMPEGNO,
                ' replacing the logically deleted set before the second refresh.
                Call Queen.FormatMatrixBridge2("IDIMPEGNO", _ImpegniQueen.ID, _ImpegniOggettiTableName, "", _ImpegniOggettiQueen)

                SELRILIA_IMPEGNI_AGGIORNA_DATI()

                _btn_SELRILIA_InsAgg.Focus()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
