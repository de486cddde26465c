' Utility code for the form that drives a Glory cash device: it maps numeric position and door
' codes to labels, builds date-stamped sequence numbers, writes a daily trace file and deletes old
' ones, and prints framed text reports. TraceApp moves itself onto the form's thread before
' touching any file, so it can be called from any thread. The inventory button does not print
' anything itself; it only sets _triggerRichiestaStampaInventario and moves statoController on.
' STAMPA_MATRICE builds an array of fixed-width rows and hands it to StampanteSistema. All of them
' read the shared _VG_GLORYCashEVO_* settings for the trace path, the printer name, the font and
' the row width.
Imports Retail.GustoKeeperGlory
Imports Retail.CashExchangeConverter
Imports GlorySasCommand = Retail.B060_DispositivoGloryCashEVO.Sas.GlorySasCommand
Imports GlorySasFile = Retail.B060_DispositivoGloryCashEVO.Sas.GlorySasFile
Imports GlorySasVariable = Retail.B060_DispositivoGloryCashEVO.Sas.GlorySasCommand.variable
Imports Retail.B060_DispositivoGloryCashEVO.Sas
Imports Retail.B060_DispositivoGloryCashEVO.Sas.GloryCommandBuilder
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Data.SqlTypes
Imports GloryServiceTool
Imports Microsoft.PointOfService
Imports Interop.OposFiscalPrinter_1_11_Lib
Imports GloryServiceTool.GPort
Imports System.Data.SqlClient

Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form
#Region "Funzioni di utilita"

    ''' <summary>
    ''' Any code without a case falls through to "Unknown:" plus the number, including the gaps
    ''' 59–63 and 66–72, so 60 gives "Unknown:60".
    ''' </summary>
    Private Function GetDevicePositionIDString(ByVal strID As Long) As String
        Select Case strID
            Case 1 : Return "ENTRANCE"
            Case 2 : Return "EXIT"
            Case 3 : Return "CPS1_COUNTER"
            Case 4 : Return "CPS2_COUNTER"
            Case 5 : Return "CPS3_COUNTER"
            Case 6 : Return "CPS4_COUNTER"
            Case 7 : Return "CPS5_COUNTER"
            Case 8 : Return "CPS6_COUNTER"
            Case 9 : Return "CPS7_COUNTER"
            Case 10 : Return "CPS8_COUNTER"
            Case 11 : Return "CONTAINER_C1_COUNTER"
            Case 12 : Return "CONTAINER_C2_COUNTER"
            Case 13 : Return "CONTAINER_C3_COUNTER"
            Case 14 : Return "CONTAINER_C4A_COUNTER"
            Case 15 : Return "CONTAINER_C4B_COUNTER"
            Case 16 : Return "CPS1_C3_COUNTER"
            Case 17 : Return "CPS2_C3_COUNTER"
            Case 18 : Return "CPS3_C3_COUNTER"
            Case 19 : Return "CAPTUREBIN_COUNTER"
            Case 20 : Return "CONTAINER_FIT_COUNTER"
            Case 21 : Return "COLLECTION_BOX"
            Case 22 : Return "CPS4_C3_COUNTER"
            Case 23 : Return "CPS5_C3_COUNTER"
            Case 24 : Return "CPS6_C3_COUNTER"
            Case 25 : Return "CPS7_C3_COUNTER"
            Case 26 : Return "CPS8_C3_COUNTER"
            Case 27 : Return "ESCROW"
            Case 28 : Return "CPS9_COUNTER"
            Case 29 : Return "CPS10_COUNTER"
            Case 30 : Return "CPS9_C3_COUNTER"
            Case 31 : Return "CPS10_C3_COUNTER"
            Case 32 : Return "CPS1_C4B_COUNTER"
            Case 33 : Return "CPS2_C4B_COUNTER"
            Case 34 : Return "CPS3_C4B_COUNTER"
            Case 35 : Return "CPS4_C4B_COUNTER"
            Case 36 : Return "CPS5_C4B_COUNTER"
            Case 37 : Return "CPS6_C4B_COUNTER"
            Case 38 : Return "CPS7_C4B_COUNTER"
            Case 39 : Return "CPS8_C4B_COUNTER"
            Case 40 : Return "CPS9_C4B_COUNTER"
            Case 41 : Return "CPS10_C4B_COUNTER"
            Case 42 : Return "RCW100_JAM_DOOR"
            Case 43 : Return "RCW100_TRANSPORT_UNIT"
            Case 44 : Return "RCW100_ENTRANCE_UNIT"
            Case 45 : Return "RBW100_MAINTE_DOOR"
            Case 46 : Return "RBW100_UPPER_DOOR"
            Case 47 : Return "RBW100_IF_CASETTE"
            Case 48 : Return "RBW100_STACK_CASETTE"
            Case 49 : Return "CPS1_C2_COUNTER"
            Case 50 : Return "CPS2_C2_COUNTER"
            Case 51 : Return "CPS3_C2_COUNTER"
            Case 52 : Return "CPS4_C2_COUNTER"
            Case 53 : Return "CPS5_C2_COUNTER"
            Case 54 : Return "CPS6_C2_COUNTER"
            Case 55 : Return "CPS7_C2_COUNTER"
            Case 56 : Return "CPS8_C2_COUNTER"
            Case 57 : Return "CPS9_C2_COUNTER"
            Case 58 : Return "CPS10_C2_COUNTER"
            Case 64 : Return "UPPER_UNIT"
            Case 65 : Return "LOWER_UNIT"
            Case 73 : Return "COFB"
            Case 74 : Return "MIXED STACKER"
        End Select
        Return "Unknown:" & strID.ToString()
    End Function

    ''' <summary>
    ''' Only 1, 2 and 73 have names; any other value, such as 5, returns "Unknown:5".
    ''' </summary>
    Private Function GetDoorIDString(ByVal strID As Long) As String
        Select Case strID
            Case 1 : Return "COLLECTION DOOR"
            Case 2 : Return "MAINTENANCE DOOR"
            Case 73 : Return "COFB"
        End Select
        Return "Unknown:" & strID.ToString()
    End Function

    ''' <summary>
    ''' The result is the current date as yyyyMMdd followed by a four-digit counter, so the third
    ''' call since the form was created ends in "0002". The Static counter keeps its value between
    ''' calls and is not reset when the date changes, so the first number of a new day need not end
    ''' in 0000.
    ''' </summary>
    Private Function GetSequenceNumber() As String
        Try
            Static iSequence As Integer = 0
            GetSequenceNumber = Format(Now, "yyyyMMdd") & Format(iSequence, "0000")
            iSequence = iSequence + 1
            ' Wrapping 9999 back to 0 keeps the suffix at exactly four digits.
            If iSequence = 10000 Then iSequence = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub TraceApp(ByVal eventType As System.Diagnostics.TraceEventType, _
                ByVal id As Integer, _
                ByVal message As String)
        Try

            ' When called from another thread, the method runs itself again synchronously on the
            ' form's thread through TraceAppCallback, and this call does nothing more.
            If Me.InvokeRequired Then
                Dim d As New TraceAppCallback(AddressOf TraceApp)
                Me.Invoke(d, New Object() {eventType, id, message})
            Else

                Dim devToAdd As String
                ' Each entry is a header line with the timestamp, two spaces and 100 dashes,
                ' followed by the message on its own line.
                devToAdd = Format(Now, "dd/MM/yyyy HH:mm:ss") & "  " & New String("-", 100) & vbCrLf
                Dim messageToAdd As String
                messageToAdd = message & vbCrLf

                ' An empty trace path turns tracing off. The path is joined directly to the file
                ' name, so it must end with a directory separator.
                If Not _VG_GLORYCashEVO_TracePath = "" Then
                    Dim FileName As String
                    Dim stringheFileName As String
                    Dim elencoFile() As String
                    Dim i As Integer
                    Dim FT As String
                    Dim DT As DateTime
                    ' One file per day, named like "GloryTrace (ddMMyyyy).txt".
                    stringheFileName = " (" & Format(Now, "ddMMyyyy") & ")"
                    FileName = _VG_GLORYCashEVO_TracePath & "GloryTrace" & stringheFileName & ".txt"
                    If Not File.Exists(FileName) Then File.Create(FileName).Dispose()
                    File.AppendAllText(FileName, devToAdd & messageToAdd, Encoding.ASCII)
                    elencoFile = Directory.GetFiles(_VG_GLORYCashEVO_TracePath)
                    If Not IsNothing(elencoFile) Then
                        For i = 0 To UBound(elencoFile)
                            ' The trace-path prefix is cut off to leave the bare file name; this
                            ' only works if GetFiles returns paths that start with exactly the
                            ' configured path string.
                            FT = Mid(elencoFile(i), Len(_VG_GLORYCashEVO_TracePath) + 1)
                            ' In "GloryTrace (ddMMyyyy).txt", character 11 is the space and 12 is
                            ' "(", so characters 13–20 are the eight date digits.
                            If Mid(FT, 1, 10) = "GloryTrace" AndAlso IsNumeric(Mid(FT, 13, 8)) Then
                                ' The day comes from characters 13–14, the month from 15–16 and
                                ' the year from 17–20, giving midnight of the file's date.
                                DT = New DateTime(CInt(Mid(FT, 17, 4)), CInt(Mid(FT, 15, 2)), CInt(Mid(FT, 13, 2)))
                                ' DT is at midnight, so a file is deleted only when its date is at
                                ' least nine days before today; a file dated eight days ago gives
                                ' 8 and is kept.
                                If DateDiff(DateInterval.Day, DT, Now) > 8 Then File.Delete(Libreria_Impostazioni._VG_GLORYCashEVO_TracePath & FT)
                            Else
                                ' A file named exactly GloryTrace.txt, with no date, is deleted;
                                ' any other file that does not match the pattern is left in place.
                                If FT = "GloryTrace.txt" Then File.Delete(_VG_GLORYCashEVO_TracePath & FT)
                            End If
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure, such as an IO error, is logged through GestioneErrori and not rethrown,
            ' so tracing never raises an error to its caller.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try
    End Sub

    ''' <summary>
    ''' The button acts only while the controller is in StatusCassetteSospeso and a printer name is
    ''' set; otherwise it exits, showing a message only when the printer is missing.
    ''' </summary>
    Private Sub _btnPrintInventario_Click(sender As Object, e As EventArgs) Handles _btnPrintInventario.Click
        Try
            If Not statoController = Costanti.StatusCS.StatusCassetteSospeso Then Exit Sub
            If _VG_GLORYCashEVO_PrinterName.Trim = String.Empty Then
                Msg.Info("Nessuna stampante impostata.", True, 0)
                Exit Sub
            End If
            ' The flag is set before the state changes, so by the time the new state is seen the
            ' print request is already recorded.
            _triggerRichiestaStampaInventario = True
            statoController = Costanti.StatusCS.StatusConsegnaBanconote
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Public Shared Sub STAMPA_MATRICE(titolo As String, Optional mode As Integer = 0, Optional body As String = "")
        Try
            ' Line breaks are turned into "§" and later split on "§", so a body of "A" & vbCrLf &
            ' "B" prints as two rows, and a "§" already in the text also starts a new row. The
            ' default empty body still prints one blank row.
            body = body.Replace(vbCrLf, "§")

            If _VG_GLORYCashEVO_PrinterName.Trim = String.Empty Then
                Msg.Info("Nessuna stampante impostata.", True, 0)
                Exit Sub
            End If

            Dim righeStampa As String()
            righeStampa = Nothing
            ' Each row is added by growing the array and then filling its last slot through
            ' UBound; the header is dashes, title, timestamp, dashes and a blank row.
            GestioneMatrici.aggiungiElementoMatriceStringhe(righeStampa)
            righeStampa(UBound(righeStampa)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)
            GestioneMatrici.aggiungiElementoMatriceStringhe(righeStampa)
            ' Every text row goes through UniformaStringa with _VG_GLORYCashEVO_PrinterRowMax, so
            ' it matches the width of the dashed lines.
            righeStampa(UBound(righeStampa)) = GestioneStringhe.UniformaStringa("  " & titolo, _VG_GLORYCashEVO_PrinterRowMax, True)
            GestioneMatrici.aggiungiElementoMatriceStringhe(righeStampa)
            righeStampa(UBound(righeStampa)) = GestioneStringhe.UniformaStringa("  " & Now.ToString("dd/MM/yyyy HH:mm:ss"), _VG_GLORYCashEVO_PrinterRowMax, True)
            GestioneMatrici.aggiungiElementoMatriceStringhe(righeStampa)
            righeStampa(UBound(righeStampa)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)
            GestioneMatrici.aggiungiElementoMatriceStringhe(righeStampa)
            righeStampa(UBound(righeStampa)) = New String(" ", _VG_GLORYCashEVO_PrinterRowMax)


            'Body
            Dim FatturaSplit() As String = body.Split("§")
            Dim i As Integer
            If Not IsNothing(FatturaSplit) Then
                For i = 0 To UBound(FatturaSplit)
                    GestioneMatrici.aggiungiElementoMatriceStringhe(righeStampa)
                    righeStampa(UBound(righeStampa)) = GestioneStringhe.UniformaStringa(FatturaSplit(i), _VG_GLORYCashEVO_PrinterRowMax, True)
                Next
            End If

            GestioneMatrici.aggiungiElementoMatriceStringhe(righeStampa)
            righeStampa(UBound(righeStampa)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)

            ' Using disposes the printer object after Stampa, even if printing throws. The font
            ' style setting is cast to System.Drawing.FontStyle.
            Using StampantePos As New StampanteSistema(_VG_GLORYCashEVO_PrinterName, _VG_GLORYCashEVO_PrinterFontName, _VG_GLORYCashEVO_PrinterFontSize, CType(_VG_GLORYCashEVO_PrinterFontStyle, System.Drawing.FontStyle), righeStampa)
                StampantePos.Stampa()
            End Using
        Catch ex As Exception
            ' Errors, including a null body, are logged and then shown to the user instead of
            ' being raised to the caller.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region 'Funzioni di utilita

End Class 'B060_DispositivoGloryCashEVO
