' Dispenses sold products from vending-machine motors and looks up an article's supplier code, as
' part of the receipt user control. The dispensing function reads the motors mapped to an article
' and flags which device id bands they fall in. It passes those flags to
' A019_TouchTabacchi.REFRESH_AVAILABLE_MOTORS, then for each unit picks the first listed motor
' found in READYMotors_REMOTE and moves it on the device that owns its band. A motor answering 1
' or 2 is removed from READYMotors_REMOTE and the search repeats. Any other answer ends the sale
' with a negative code.
Imports System.Data.SqlClient

Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Imports System.Drawing.Bitmap
Imports System.Drawing.SystemIcons


Imports System.Web


Imports Retail.CLP_Library
Imports Retail.Z0DBAZIONEDIR_Lib
Imports Retail.Z0GEN_Lib
Imports Retail.Libreria
Imports Retail.GestioneDB
Imports Retail.GestioneStringhe
Imports Retail.Z0STANDARD_Lib
Imports Retail.GestioneErrori

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Handler signature with no arguments and no result.
    ''' </summary>
    Public Delegate Sub RILEGGICONTOSPLITEventHandler()

    ''' <summary>
    ''' Value type grouping a customer's code and name with the account's amounts and payment
    ''' fields, so assigning it copies every field at once.
    ''' </summary>
    Private Structure datiConto
        Dim codiceCliente As String
        Dim denominazioneCliente As String
        Dim restoConto As Decimal
        Dim contanteConto As Decimal
        Dim TOTALENonScontato As Decimal
        Dim VARSUTOTAssoluta As Decimal
        Dim VARCLIApplicata As Boolean
        Dim VARCLIAssoluta As Decimal

        Dim totaleBuoni As Decimal
        Dim codicePagamento As String

        Dim VARDaFidelity As Decimal
        Dim TOTDaFidelity As Decimal

        Dim RestTicket As Decimal
    End Structure

    ''' <summary>
    ''' Value type holding one product line's code, description, quantity, amounts, row id,
    ''' price-list code and category.
    ''' </summary>
    Private Structure NUOVOProdottoScontrino
        Dim Codice As String
        Dim Giacenza As String
        Dim Descrizione As String
        Dim Confezione As String
        Dim Quantita As Decimal
        Dim Euro As Decimal
        Dim Var As Decimal
        Dim IsRalretor As Boolean
        Dim IDRiga As Long
        Dim CodiceListino As String
        Dim RichiediQuantita As Boolean
        Dim CodiceCategoria As String
    End Structure


#Region "GMVENDING DEVICE"

#Region "EXCELSIOR GMVENDING"

    ''' <summary>
    ''' Handler signature with the usual sender and EventArgs plus a flag telling a long click from
    ''' a normal one.
    ''' </summary>
    Public Delegate Sub EXCELSIOR_OpenWorldEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean)

#End Region

#Region "SELRILIA GMVENDING"

    Public Delegate Sub SELRILIA_OpenWorldEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean)

#End Region

    ''' <summary>The result of a motor move (MOVE_MOTOR) that dispensed the item.</summary>
    Private Const FUNZIONE_OK As Integer = 0

    ''' <summary>
    ''' Dispenses QT units of codProdotto one at a time, each through a motor move, and returns
    ''' FUNZIONE_OK or a negative code; with QT of zero or less, motors are refreshed but nothing
    ''' moves.
    ''' </summary>
    Public Function PROCEDURA_EROGAZIONE_VENDITA_PRODOTTO(ByVal codProdotto As String, Optional ByVal QT As Integer = 1) As Integer
        Dim res As Integer = FUNZIONE_OK
        Dim Time_Start As Date
        Dim strLOG As String = ""
        ' TickCount_Start is reset after each logged step, so the first figure in each log line is
        ' milliseconds since the previous step, while DateDiff gives whole seconds since the
        ' start.
        Dim TickCount_Start As Long = System.Environment.TickCount

        Time_Start = Now
        Dim LOG_ELABORAZIONI As String = ""

        Try
            ' A blank code dispenses nothing; the jump still runs the Finally block and res is
            ' returned as 0.
            If codProdotto.Trim = "" Then GoTo FINE

            Dim Vuoto As Boolean = False

            '------------------------------------------------------------
            'TROVIAMO MOTORE ASSOCIATO ALL'ARTICOLO DA EROGARE
            '------------------------------------------------------------


            Dim Tabella As DataTable
            ' Rows are kept in the order the query returns them, and that order decides which
            ' ready motor is tried first.
            Tabella = A019_TouchTabacchi.DB_GET_MOTORS_BY_CODARTICOLO(codProdotto)
            If _VG_GMVENDING_DEVICE_EnableDebug = True Then
                strLOG = " (1) - EXEC TIME  " & (System.Environment.TickCount - TickCount_Start).ToString & " / " & DateDiff(DateInterval.Second, Time_Start, Now)
                strLOG = UniformaStringa(strLOG, 50, True) & " Recupero motori associati all'articolo: " & codProdotto & " X " & QT & vbCrLf
                LOG_ELABORAZIONI = LOG_ELABORAZIONI & strLOG
                TickCount_Start = System.Environment.TickCount
            End If
            Dim Show As DataRow() = Nothing
            Dim YAllContained As Boolean = False
            Dim Y1000Contained As Boolean = False
            Dim Y2000Contained As Boolean = False
            Dim Y3000Contained As Boolean = False
            Dim Y4000Contained As Boolean = False

            ' A missing table or one with no rows returns -10 before any device is contacted; the
            ' Finally block still logs and cleans up.
            If IsNothing(Tabella) = False Then
                Show = Tabella.Select()

                If Show.Length <= 0 Then
                    Vuoto = True
                    Return -10
                End If
                ' Each id sets the flag of its thousand band, e.g. 2015 sets Y2000Contained; ids
                ' outside 0 to 4999 set none.
                For Each row As DataRow In Show
                    Dim idMotore As Integer = CInt(row("IDMOTOR"))
                    If idMotore >= 0 AndAlso idMotore <= 999 Then
                        YAllContained = True
                    ElseIf idMotore >= 1000 AndAlso idMotore <= 1999 Then
                        Y1000Contained = True
                    ElseIf idMotore >= 2000 AndAlso idMotore <= 2999 Then
                        Y2000Contained = True
                    ElseIf idMotore >= 3000 AndAlso idMotore <= 3999 Then
                        Y3000Contained = True
                    ElseIf idMotore >= 4000 AndAlso idMotore <= 4999 Then
                        Y4000Contained = True
                    End If

                Next
            Else
                Vuoto = True
                Return -10
            End If


            ' primoMotore True means a motor must be chosen again. After a successful move it
            ' stays False, so with QT = 3 and motor 15 ready, all three units go to motor 15
            ' unless it answers 1 or 2.
            Dim primoMotore As Boolean = True
            Dim chiaveMotore As String = ""
            Dim idMotoreOK As Integer = -1

            '----------------------------------------------------
            'Mtoreready motore API
            '----------------------------------------------------

            A019_TouchTabacchi.REFRESH_AVAILABLE_MOTORS(True, YAllContained, Y1000Contained, Y2000Contained, Y3000Contained, Y4000Contained, True)

            If _VG_GMVENDING_DEVICE_EnableDebug = True Then
                strLOG = " (2) - EXEC TIME  " & (System.Environment.TickCount - TickCount_Start).ToString & " / " & DateDiff(DateInterval.Second, Time_Start, Now)
                strLOG = UniformaStringa(strLOG, 50, True) & "GET_MATRICE_MOTORI_DISPONIBILI_PRONTI" & vbCrLf
                LOG_ELABORAZIONI = LOG_ELABORAZIONI & strLOG
                TickCount_Start = System.Environment.TickCount
            End If

            '----------------------------
            For i As Integer = 1 To QT
                ' Vuoto is set only right before a Return, so this check does not stop the loop in
                ' practice.
                If Vuoto = True Then Exit For
                While True
                    If primoMotore = True Then
                        '------------------------------------------------------------------------------
                        'SCORRIMENTO SUL RECORD RESTITUITO PER ESCLUDERE MOTOR READY
                        '------------------------------------------------------------------------------
                        If Not IsNothing(A019_TouchTabacchi.READYMotors_REMOTE) Then
                            ' First match in row order wins; if READYMotors_REMOTE is Nothing,
                            ' idMotoreOK stays -1 and the call ends with -30.
                            For Each row As DataRow In Show
                                Dim idMotore As Integer = CInt(row("IDMOTOR"))
                                chiaveMotore = chiaveMotore & CStr(idMotore) & " "

                                If A019_TouchTabacchi.READYMotors_REMOTE.Contains(idMotore) Then
                                    idMotoreOK = idMotore
                                    Exit For
                                End If
                            Next
                        End If

                        If _VG_GMVENDING_DEVICE_EnableDebug = True Then
                            strLOG = " (3) - EXEC TIME  " & (System.Environment.TickCount - TickCount_Start).ToString & " / " & DateDiff(DateInterval.Second, Time_Start, Now)
                            strLOG = UniformaStringa(strLOG, 50, True) & " Scorrimento Datatable per intersezione con motori disponibili con esito " & idMotoreOK & vbCrLf
                            LOG_ELABORAZIONI = LOG_ELABORAZIONI & strLOG
                            TickCount_Start = System.Environment.TickCount
                        End If
                        primoMotore = False
                    End If

                    'ESCO IN CASO DI FAULT MOTORI
                    If idMotoreOK > -1 Then
                        ' The -10 default survives when the id fits no band, e.g. 5003, which then
                        ' falls to Case Else and returns -20.
                        Dim movemotoreRES As Integer = -10
                        Select Case idMotoreOK
                            Case 0 To 999
                                movemotoreRES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP_REMOTE, idMotoreOK)
                            ' Band 1000-1999 goes to the second device with the band base removed,
                            ' so id 1015 moves motor 15 there; 4000-4999 goes to the IXVEREN device
                            ' the same way.
                            Case 1000 To 1999
                                movemotoreRES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP_2_REMOTE, idMotoreOK - 1000)
                            Case 2000 To 2999
                                movemotoreRES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP_3_REMOTE, idMotoreOK - 2000)
                            Case 3000 To 3999
                                movemotoreRES = GMV_Lib_byTortavio.MOVE_MOTOR(_VG_GMVENDING_DEVICE_IP_4_REMOTE, idMotoreOK - 3000)
                            Case 4000 To 4999
                                movemotoreRES = IXVEREN_Lib_byTortavio.MOVE_MOTOR(_VG_IXVEREN_DEVICE_IP_REMOTE, idMotoreOK - 4000)
                        End Select

                        If _VG_GMVENDING_DEVICE_EnableDebug = True Then
                            strLOG = " (4) - EXEC TIME  " & (System.Environment.TickCount - TickCount_Start).ToString & " / " & DateDiff(DateInterval.Second, Time_Start, Now)
                            strLOG = UniformaStringa(strLOG, 50, True) & "MOVEMOTOR eseguita con esito: " & movemotoreRES & " su motore " & idMotoreOK & vbCrLf
                            LOG_ELABORAZIONI = LOG_ELABORAZIONI & strLOG
                            TickCount_Start = System.Environment.TickCount
                        End If

                        ' Only FUNZIONE_OK leaves the While loop for the next unit.
                        Select Case movemotoreRES

                            Case FUNZIONE_OK
                                Exit While

                            ' Removing the motor from READYMotors_REMOTE and forcing a rescan
                            ' moves to the next ready row, e.g. motors 12 and 40 ready, 12 answers
                            ' 1, so 40 is tried; once none remain the call ends with -30.
                            Case 1
                                A019_TouchTabacchi.READYMotors_REMOTE.Remove(idMotoreOK)
                                primoMotore = True
                                chiaveMotore = ""
                                idMotoreOK = -1
                            Case 2
                                A019_TouchTabacchi.READYMotors_REMOTE.Remove(idMotoreOK)
                                primoMotore = True
                                chiaveMotore = ""
                                idMotoreOK = -1

                            ' Any other answer stops the whole sale, so units already dispensed
                            ' stay dispensed while the caller gets -20.
                            Case Else
                                Vuoto = True
                                Return -20
                        End Select


                    Else
                        ' Reached when no listed motor is in the ready list.
                        Vuoto = True
                        Return -30
                    End If
                End While
                ' Lets pending window messages run between units so the form stays responsive
                ' during long sales.
                System.Windows.Forms.Application.DoEvents()
            Next i

        Catch ex As Exception
            ' An exception is reported to the user and mapped to -20.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            res = -20
        Finally
            If _VG_GMVENDING_DEVICE_EnableDebug = True Then
                strLOG = " (T) - EXEC TIME  " & (System.Environment.TickCount - TickCount_Start).ToString & " / " & DateDiff(DateInterval.Second, Time_Start, Now)
                strLOG = UniformaStringa(strLOG, 50, True) & " FINE PROCEDURA" & vbCrLf
                LOG_ELABORAZIONI = LOG_ELABORAZIONI & strLOG
                TickCount_Start = System.Environment.TickCount
            End If
            ' The accumulated log is written once here, so it covers early returns and exceptions
            ' too.
            If _VG_GMVENDING_DEVICE_EnableDebug = True Then TraceMsg(_VG_errRoot, LOG_ELABORAZIONI, "", False)

            ' Runs on every exit path, including the early returns inside the Try.
            F_Application.Clean_GC()
        End Try
FINE:
        ' The early returns (-10 no motors, -20 move failure, -30 no ready motor) and a caught
        ' exception (-20, as a move failure) report failure. Every other path returns res unchanged.
        Return res

    End Function


    ''' <summary>
    ''' Returns the supplier's code for an article via a stored procedure, or "" when the call
    ''' raises an error.
    ''' </summary>
    Private Function Get_CodiceFornitore(ByVal codiceProdotto As String) As String
        Dim cns As SqlConnection = New SqlConnection

        Dim codiceFornitore As String = ""
        Try
            cns.ConnectionString = GestioneDB.CNS(0)
            cns.Open()

            ' Create the command. 
            Dim params(1) As SqlParameter
            ' The array declared with upper bound 1 holds two parameters, input article code and
            ' output supplier code, both NChar of length 16.
            params(0) = GetPar__IN("@codarticolo", codiceProdotto, SqlDbType.NChar, 16)
            params(1) = GetPar_OUT("@codartfor", codiceFornitore, SqlDbType.NChar, 16)


            ' Runs on the connection opened above, passing Nothing in place of a transaction.
            GestioneDB.EseguiSPInTransazione(cns, Nothing, "SP_GET_CODE_ARTICOLOFORNITORE", params, 0)
            ' The output parameter is read only after the procedure has run. NChar is fixed width,
            ' and the value is returned without trimming.
            codiceFornitore = params(1).Value

        Catch ex As Exception
            ' On error the message is shown and codiceFornitore keeps its initial "".
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' KillConn runs in Finally so the connection is released on both the success and the
            ' error path.
            GestioneDB.KillConn(cns)
        End Try

        Return codiceFornitore
    End Function

#End Region


End Class
