Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Math
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports Retail.PopUp

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

#Region "FUNZIONI MAPPA"

    ''' <summary>
    ''' Removes one object from a map. Errors are shown and not rethrown, so the caller carries on
    ''' either way.
    ''' </summary>
    Private Sub MAPPA_DELETE_OBJ(ByVal id_map As Short, ByVal id_obj As String)
        '------------------------------
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(1) As SqlParameter

            ' Each parameter's type and size must match the stored procedure's signature. pars
            ' must have exactly as many entries as there are parameters.
            pars(0) = GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            pars(1) = GetPar__IN("@ID_OBJ", id_obj, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_MAP_DELETE", pars)
            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' Runs even when Open fails, so the connection is released on every path.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Removes objects of a map in one call, using only the map ID.
    ''' </summary>
    Private Sub MAPPA_FIX_DELETE_OBJ(ByVal id_map As Short)
        '------------------------------
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(0) As SqlParameter

            pars(0) = GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_MAP_DELETE_FAST", pars)
            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Moves one object to new X and Y coordinates, both sent as SmallInt.
    ''' </summary>
    Private Sub MAPPA_MOVE_OBJ(ByVal id_map As Short, ByVal id_obj As String, ByVal new_pos_X As Short, ByVal new_pos_Y As Short)
        '------------------------------
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(3) As SqlParameter

            pars(0) = GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            pars(1) = GetPar__IN("@ID_OBJ", id_obj, SqlDbType.NVarChar, 50)
            pars(2) = GetPar__IN("@NEW_POS_X", new_pos_X, SqlDbType.SmallInt)
            pars(3) = GetPar__IN("@NEW_POS_Y", new_pos_Y, SqlDbType.SmallInt)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_MAP_MOVE", pars)
            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the total price of one map object over a range of days. Returns 0 on any error.
    ''' </summary>
    Private Function MAPPA_GET_PRICE_OBJ(ByVal id_map As Short, ByVal id_obj As String, ByVal dal As DateTime, ByVal al As DateTime) As Decimal
        '------------------------------
        Dim _result As Decimal = 0
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim quer As String = "SELECT TOP(1) ISNULL(POS_Y,0) FROM Z1_SELRILIA_MAP WHERE ID_OBJ = '" & Replace(id_obj, "'", "''") & "' AND ID_MAP ='" & id_map & "';"

            Dim ID_TAVOLO As Object = Nothing
            Dim ID_OBJ_TYPE As Integer
            Dim ID_SETTORE As Integer = 0
            Dim pt As DateTime

            ' Reads POS_Y for the object. The value is used only as the sector index below, not as
            ' a position.
            GestioneDB.ExecCMDScalar(cn, Nothing, quer, ID_TAVOLO)

            Dim result As Decimal = 0
            Dim count_giorni As Integer = DateDiff(DateInterval.Day, dal, al)

            '--------------------------------------------------------
            '###################################################################################################################
            '###### PER  EFFICENTARE LE PRESTAZIONI IN MODO DRAMMATICO ABBIAMO MATRICIZZATO NELLA VARIABILE _MATRICE_Settori C
            '#########################
            '###################################################################################################################


            '--------------------------------------------------------

            'CALCOLO IL TIPO DI TAVOLO
            ID_OBJ_TYPE = 0
            ' The type comes from the first three characters of id_obj. OMB, TEN, CAB and PAR
            ' become 1 to 4. GAM1 to GAM3 become negative codes with sector 0. Any other prefix,
            ' or another GAM name, is priced as type 0 in sector 0.
            Select Case Mid(id_obj, 1, 3)
                Case "OMB"
                    ID_OBJ_TYPE = 1
                    ' The sector is read from _MATRICE_Settori using the object's POS_Y value as
                    ' the index. The array must therefore cover every POS_Y used by umbrellas,
                    ' tents, cabins and parking. An index out of range is caught and the price
                    ' becomes 0.
                    ID_SETTORE = _MATRICE_Settori(ID_TAVOLO)
                Case "TEN"
                    ID_OBJ_TYPE = 2
                    ID_SETTORE = _MATRICE_Settori(ID_TAVOLO)
                Case "CAB"
                    ID_OBJ_TYPE = 3
                    ID_SETTORE = _MATRICE_Settori(ID_TAVOLO)
                Case "PAR"
                    ID_OBJ_TYPE = 4
                    ID_SETTORE = _MATRICE_Settori(ID_TAVOLO)
                Case "GAM"
                    Select Case id_obj
                        Case "GAM1"
                            ID_OBJ_TYPE = -501
                        Case "GAM2"
                            ID_OBJ_TYPE = -502
                        Case "GAM3"
                            ID_OBJ_TYPE = -503
                    End Select
            End Select

            ' Prices each day from dal up to but not including al. For example, dal 10 July and al
            ' 13 July price 10, 11 and 12 July, so three days. When al is on or before dal the
            ' loop does not run and the price is 0.
            For i As Integer = 1 To count_giorni
                pt = dal.AddDays(i - 1)

                Dim pars(3) As SqlParameter
                pars(0) = GetPar__IN("@ID_OBJ_TYPE", ID_OBJ_TYPE, SqlDbType.SmallInt)
                pars(1) = GetPar__IN("@IDSETTORE", ID_SETTORE, SqlDbType.SmallInt)
                ' The price table is keyed by the leap-agnostic day index, so the year of pt does
                ' not affect the price.
                pars(2) = GetPar__IN("@IDGIORNO", GetIDByDay(pt.Day, pt.Month), SqlDbType.SmallInt)
                pars(3) = GetParDecimal_OUT("@PREZZO", 0D, 18, 9)

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_PREZZI_GET", pars)

                ' If any day fails, the exception skips the assignment below, so the function
                ' returns 0 rather than a partial sum.
                result += pars(3).Value

            Next

            _result = result

            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return _result
    End Function

    ''' <summary>
    ''' Maps a day and month to a zero-based day-of-year index that always counts February as 29
    ''' days, so a date gets the same index in every year. For example, 1 March gives 0 + 31 + 29 =
    ''' 60 and 31 December gives 30 + 335 = 365. In a non-leap year index 59 is simply never
    ''' produced.
    ''' </summary>
    Private Function GetIDByDay(ByVal giorno As Integer, ByVal mese As Integer) As Integer
        Dim _result As Integer = -1
        Try
            Select Case mese
                Case 1
                    _result = giorno - 1
                Case 2
                    _result = giorno - 1 + 31
                Case 3
                    _result = giorno - 1 + 31 + 29
                Case 4
                    _result = giorno - 1 + 31 + 29 + 31
                Case 5
                    _result = giorno - 1 + 31 + 29 + 31 + 30
                Case 6
                    _result = giorno - 1 + 31 + 29 + 31 + 30 + 31
                Case 7
                    _result = giorno - 1 + 31 + 29 + 31 + 30 + 31 + 30
                Case 8
                    _result = giorno - 1 + 31 + 29 + 31 + 30 + 31 + 30 + 31
                Case 9
                    _result = giorno - 1 + 31 + 29 + 31 + 30 + 31 + 30 + 31 + 31
                Case 10
                    _result = giorno - 1 + 31 + 29 + 31 + 30 + 31 + 30 + 31 + 31 + 30
                Case 11
                    _result = giorno - 1 + 31 + 29 + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31
                Case 12
                    _result = giorno - 1 + 31 + 29 + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31 + 30
            End Select

            ' Valid dates stay within 0..365, so only an out-of-range day such as 32 December
            ' (366) lands here. A month outside 1..12 never enters the Select and also returns -1.
            If _result > 365 Then _result = -1

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        End Try
        Return _result
    End Function

    ''' <summary>
    ''' Returns the display name stored in TESTO_2 for one map object. Returns an empty string when
    ''' the lookup fails.
    ''' </summary>
    Private Function MAPPA_GET_DESCNAME_OBJ(ByVal id_map As Short, ByVal id_obj As String) As String
        '------------------------------
        Dim _result As String = ""
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO

            Dim quer As String = "SELECT TOP(1) ISNULL(TESTO_2,'') FROM Z1_SELRILIA_MAP WHERE ID_OBJ = '" & Replace(id_obj, "'", "''") & "' AND ID_MAP ='" & id_map & "';"

            Dim ret As Object = Nothing

            GestioneDB.ExecCMDScalar(cn, Nothing, quer, ret)

            '-----------------------------------------------------------------------------------------------

            _result = IIf(ret.ToString.Trim <> "", ret, Mid(id_obj, 4))

DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return _result
    End Function

    Private Sub MAPPA_SET_DESCNAME_OBJ(ByVal id_map As Short, ByVal id_obj As String, ByVal testo_2 As String)
        '------------------------------
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try

            '-----------------------------------------------------------------------------------------------
            'Replace dell'apostrofo con niente per evitare errore su inserimento -> Es. (I campioni) -> CAMPIONI
            testo_2 = testo_2.Replace("'", "")

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            Dim quer As String = "UPDATE Z1_SELRILIA_MAP SET TESTO_2 = '" & testo_2 & "' WHERE ID_OBJ = '" & Replace(id_obj, "'", "''") & "' AND ID_MAP ='" & id_map & "';"

            GestioneDB.ExecCMD(cn, Nothing, quer)

            '-----------------------------------------------------------------------------------------------

DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

#End Region

#Region "FUNZIONI IMPEGNI"

    ''' <summary>
    ''' Funzione che restituisce il codice del cliente generico. 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IMPEGNI_GET_CODE_CLIENTE_GENERICO(Optional ByVal denominazioneManuale As String = "") As String
        '------------------------------
        Dim _result As String = ""
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(1) As SqlParameter

            pars(0) = GetPar_OUT("@CODE", "", SqlDbType.NVarChar, 50)
            ' The manual name parameter holds 30 characters, so longer text is cut.
            pars(1) = GetPar__IN("@DENOMINAZIONE_MANUALE", denominazioneManuale, SqlDbType.NVarChar, 30)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_IMPEGNI_GET_CODE_CLIENTE_GENERICO", pars)
            _result = pars(0).Value
            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = ""
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return _result
    End Function

    ''' <summary>
    ''' Marks a booking as occupied, then asks the map to refresh. ID must not be Nothing, because
    ''' the blank check runs before the Try and a Nothing ID would throw to the caller.
    ''' </summary>
    Private Sub IMPEGNI_OCCUPA(ByVal ID As String)

        '---------------------------------------------------------------------------------
        'NON ESEGUO SE NON HO UNA VALIDA CHIAVE PRIMARIA
        If ID.Trim = "" Then Exit Sub


        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(0) As SqlParameter

            pars(0) = GetPar__IN("@ID", ID, SqlDbType.NVarChar, 16)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_IMPEGNI_OCCUPA", pars)
            ' The map refresh is requested only when the procedure above did not throw, so a
            ' failed occupy leaves the map request untouched.
            SELRILIA_SINCRONIZZA_MAPPA()
            '-----------------------------------------------------------------------------------------------

            '##################################################################################################################################################################

DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Closes a booking and then asks the map to refresh. It has the same blank and Nothing rules
    ''' as IMPEGNI_OCCUPA.
    ''' </summary>
    Private Sub IMPEGNI_CONCLUDI(ByVal ID As String)

        '---------------------------------------------------------------------------------
        'NON ESEGUO SE NON HO UNA VALIDA CHIAVE PRIMARIA
        If ID.Trim = "" Then Exit Sub


        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(0) As SqlParameter

            pars(0) = GetPar__IN("@ID", ID, SqlDbType.NVarChar, 16)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_IMPEGNI_CONCLUDI", pars)
            ' The refresh opens its own connection. If it fails, its error is shown but the
            ' booking stays closed.
            SELRILIA_SINCRONIZZA_MAPPA()
            '-----------------------------------------------------------------------------------------------

            '##################################################################################################################################################################

DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Returns False both when the booking is unpaid and when the lookup fails, so callers cannot
    ''' tell the two apart.
    ''' </summary>
    Private Function IMPEGNI_GET_PAGATO(ByVal ID As String) As Boolean
        Dim cn As New SqlConnection
        '---------------------------------------------------------------------------------
        Dim _result As Boolean = False

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(1) As SqlParameter

            pars(0) = GetPar__IN("@ID", ID, SqlDbType.NVarChar, 16)
            pars(1) = GetPar_OUT("@PAGATO", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_IMPEGNI_GET_PAGATO", pars)
            _result = pars(1).Value
            '-----------------------------------------------------------------------------------------------


            '##################################################################################################################################################################

DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = False
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return _result

    End Function

    ''' <summary>
    ''' Returns the trimmed customer name, or an empty string when no row matches the code.
    ''' </summary>
    Private Function IMPEGNI_GET_DENOMINAZIONE_CLIENTE(ByVal codiceCliente As String) As String
        Dim _result As String = ""
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim quer As String = "SELECT TOP(1) ISNULL(ANACLIENTI.DENOMINAZIONE,'') FROM ANACLIENTI WHERE ANACLIENTI.CODCLIENTE = '" & Replace(codiceCliente, "'", "''") & "';"

            Dim ret As Object = Nothing
            GestioneDB.ExecCMDScalar(cn, Nothing, quer, ret)
            If Not IsNothing(ret) Then
                _result = ret.ToString.Trim
            End If

            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = False
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return _result

    End Function

    ''' <summary>
    ''' Returns the trimmed package name, or an empty string when no row matches the ID.
    ''' </summary>
    Private Function IMPEGNI_GET_DENOMINAZIONE_PACCHETTO(ByVal idPacchetto As String) As String
        Dim _result As String = ""
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim quer As String = "SELECT TOP(1) ISNULL(Z1_SELRILIA_PACCHETTI.DENOMINAZIONE,'') FROM Z1_SELRILIA_PACCHETTI WHERE Z1_SELRILIA_PACCHETTI.ID = '" & Replace(idPacchetto, "'", "''") & "';"

            Dim ret As Object = Nothing
            GestioneDB.ExecCMDScalar(cn, Nothing, quer, ret)
            If Not IsNothing(ret) Then
                _result = ret.ToString.Trim
            End If

            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = False
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return _result

    End Function

    ''' <summary>
    ''' Returns the trimmed agreement name, or an empty string when no row matches the ID.
    ''' </summary>
    Private Function IMPEGNI_GET_DENOMINAZIONE_CONVENZIONE(ByVal idConvenzione As String) As String
        Dim _result As String = ""
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim quer As String = "SELECT TOP(1) ISNULL(Z1_SELRILIA_CONVENZIONI.DENOMINAZIONE,'') FROM Z1_SELRILIA_CONVENZIONI WHERE Z1_SELRILIA_CONVENZIONI.ID = '" & Replace(idConvenzione, "'", "''") & "';"

            Dim ret As Object = Nothing
            GestioneDB.ExecCMDScalar(cn, Nothing, quer, ret)
            If Not IsNothing(ret) Then
                _result = ret.ToString.Trim
            End If

            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = False
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return _result

    End Function

    ''' <summary>
    ''' Returns the discount as a negative amount, ready to be added to totale. For example, totale
    ''' 80 at 10% gives -8.00, and totale 12.25 at 10% gives -1.225, which rounds to -1.23 because
    ''' midpoints round away from zero. On any error the discount is 0.
    ''' </summary>
    Private Function IMPEGNI_GET_SCONTO_CONVENZIONE(ByVal idConvenzione As String, ByVal totale As Decimal) As Decimal
        ' QUESTA FUNZIONE RESTITUISCE LO SCONTO ECONOMICO RICHIESTO SU UN TOTALE PER LA CONVENZIONE INDICATA
        Dim _result As Decimal = 0
        Try
            Dim convenzioneQueen As New Queen("Z1_SELRILIA_CONVENZIONI", idConvenzione)
            ' TIPOVARIAZIONE 1 means a percentage. Any other value, including 0, is treated as a
            ' fixed amount.
            Dim TIPO_VARIAZIONE As Integer = convenzioneQueen("TIPOVARIAZIONE")
            Dim VARIAZIONE As Decimal = convenzioneQueen("VARIAZIONE")

            Select Case TIPO_VARIAZIONE
                Case 1 'Variazione percentuale
                    ' CALCOLO LO SCONTO RISPETTO AL TOTAILE VIGENTE
                    _result = -(totale * VARIAZIONE) / 100
                    ' ARROTONDO A DUE DECIMALI
                    _result = Math.Round(_result, 2, MidpointRounding.AwayFromZero)

                ' A fixed amount is neither rounded nor limited to totale, so it can exceed the
                ' total it is applied to.
                Case Else 'Variazione economica
                    ' IL VALORE A DB RAPPRESENTA LO SCONTO -> DEVE ESSERE NEGATIVO
                    _result = -VARIAZIONE
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = 0
        End Try

        Return _result

    End Function

#End Region

    ''' <summary>
    ''' Records a map refresh request for this workstation. Errors are shown and swallowed, so
    ''' callers cannot tell whether the request was stored.
    ''' </summary>
    Private Sub SELRILIA_SINCRONIZZA_MAPPA()
        '------------------------------
        'CONTROLLO SE USO LA MAPPA NEL SUO COMPLESSO O NO  SE SI AGGIORNO TUTTO
        'USO LA MAPPA COME MAPPA PER IL MOMENTO CONSIDERIAMO IL DB COME MAPPA IN CACHE E SUCCESSIVAMENTE INTRODURREMO UN META DATO PER MODIFICHE APPORTATE SU DB
        'WPF -> UNA MODIFICA SU DB COMMUTA IN UN MESSAGGIO VERSO CHI HA UNA MAPPA IN CACHE
        'DA SUGGERIRE PER UNA STRUTTURA DIFFERENTE DEL CONTROLLO
        '------------------------------
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(0) As SqlParameter

            ' The workstation code is sent as NChar(10), so a longer code is cut to 10 characters.
            pars(0) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_RICHIESTA_AGGIORNAMENTO_MAPPA", pars)


            '-----------------------------------------------------------------------------------------------
DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

#Region "FUNZIONI LINK IMPEGNI/CONTI"
    ''' <summary>
    ''' Returns the bill linked to a booking. It returns -1 for a blank booking ID, for a failed
    ''' call and as the default value of the output parameter.
    ''' </summary>
    Private Function LINK_GET_IDCONTO(ByVal idimpegno As String) As Integer
        Dim cn As New SqlConnection
        '---------------------------------------------------------------------------------
        Dim _result As Integer = -1
        Try
            ' Jumps to the end without opening the connection. Finally still runs KillConn on the
            ' unopened connection.
            If idimpegno.Trim = "" Then GoTo DO_ONE_EXIT

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(1) As SqlParameter

            pars(0) = GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            pars(1) = GetPar_OUT("@IDCONTO", -1, SqlDbType.Int)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_CONTI_GET_IDCONTO", pars)
            _result = pars(1).Value
            '-----------------------------------------------------------------------------------------------

DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = -1
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Creates the link between a booking and a bill and returns the new bill ID, or -1 on failure.
    ''' Unlike LINK_GET_IDCONTO, it does not check for a blank booking ID first.
    ''' </summary>
    Private Function LINK_INSERT_IDCONTO(ByVal idimpegno As String) As Integer
        Dim cn As New SqlConnection
        '---------------------------------------------------------------------------------
        Dim _result As Integer = -1
        Try

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            '-----------------------------------------------------------------------------------------------
            'DEFINIZIONI PARAMETRI E ESECUZIONE
            'N = NUMERO PARAMETRI ==> DA INSERIRE IL VALORE CORRETTISSIMO ALTRIMENTI ESPLODE TUTTO
            Dim pars(1) As SqlParameter

            pars(0) = GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            pars(1) = GetPar_OUT("@IDCONTO", -1, SqlDbType.Int)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z1_SELRILIA_LINK_IMPEGNI_CONTI_INSERT_IDCONTO", pars)
            _result = pars(1).Value
            '-----------------------------------------------------------------------------------------------

DO_ONE_EXIT:
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
            _result = -1
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return _result

    End Function


#End Region

End Class
