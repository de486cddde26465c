' Prints receipt-style slips for a booking and records an advance payment or an agreement discount
' against it. The keypad's event handlers write the shared fields _bufferTastierino and
' _bufferAnnulloTastierino while the modal keypad is open, and the button handler reads them once
' ShowDialog returns, then calls IMPEGNO_InserimentoAcconto. That routine either prints the
' discount reminder (mode 2) or issues an advance document through the receipt control (other
' modes). It then appends a negative-total line object to the booking and saves the header and
' objects in one transaction. Both print routines build their slip in the shared GRP_GEST field,
' which is replaced at the start of each print and set to Nothing after STAMPA.
Imports Retail.Libreria_Impostazioni
Imports Retail.NFI_STAMPANTE_SISTEMA

Imports System.Data.SqlClient


Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl




    ''' <summary>
    ''' Builds and prints a booking summary on the printer named in _VG_SELRILIA_stampanteRiepilogo:
    ''' the venue name, the DENOMINAZIONE field, the date range, then one line per category of
    ''' booked item. Exceptions are shown through Msg.Err and are not passed to the caller.
    ''' </summary>
    Private Sub StampaRiepilogo(ByVal IDImp As String)
        Try

            ' Or does not short-circuit, so both strings are trimmed even when the first one is
            ' already blank.
            If IDImp.Trim = "" Or _VG_SELRILIA_stampanteRiepilogo.Trim = "" Then
                Return
            End If


            ' Every ADD_ call below appends to this GRP_GEST instance, so the printed layout
            ' follows the order of the calls.
            GRP_GEST = New GestioneGrafica(System.Drawing.Color.White, _LC, _FNT1, StringAlignment.Near, Brushes.Black, Pens.Black, _VG_SELRILIA_stampanteRiepilogo)


            Dim selezione As Queen = Nothing
            ' Loads the booking header by ID; the next call fills matricolaServizio with the
            ' object rows whose IDIMPEGNO equals the header ID.
            selezione = New Queen(_ImpegniTableName, IDImp)

            Dim matricolaServizio() As Queen = Nothing
            Call Queen.FormatMatrixBridge2("IDIMPEGNO", selezione.ID, _ImpegniOggettiTableName, "", matricolaServizio)

#Region "Conteggio Servizi di tipo OMBRELLONE, TENDA, LETTINO, SDRAIO, SEDIA e CABINA"
            ' Per-category counters and hyphen-joined description lists, filled by the loop below
            ' and read by the Select blocks that print one line for each non-empty category.
            Dim _numOmbrelloni As Integer = 0
            Dim _listaOmbrelloni As String = ""
            Dim _numTende As Integer = 0
            Dim _listaTende As String = ""
            Dim _numCabine As Integer = 0
            Dim _listaCabine As String = ""
            Dim _numParcheggi As Integer = 0
            Dim _listaParcheggi As String = ""

            ' Counters for GAM objects, split by the suffix after the three-letter prefix.
            Dim _numMaxSdraioLettini As Integer = 0
            Dim _numMaxSedie As Integer = 0
            Dim _numMaxLettini As Integer = 0
#End Region

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
            GRP_GEST.ADD_LINEA_SEPARATRICE()


            Dim msgLine As String
            msgLine = _VG_SELRILIA_nomeBagno
            GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size + 4, FontStyle.Bold), StringAlignment.Center)

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)


            With selezione
                msgLine = .Item("DENOMINAZIONE")
                GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)


                ' AL is treated as exclusive, so the last day shown is AL minus one. With DAL on
                ' the 10th and AL on the 11th, a single "PER IL" line for the 10th is printed;
                ' with AL on the 13th, the slip reads DAL 10th, AL 12th.
                If .Item("DAL") = .Item("AL").AddDays(-1) Then
                    msgLine = " PER IL " & GetDataStandard(.Item("DAL"))
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
                Else
                    msgLine = " DAL " & GetDataStandard(.Item("DAL"))
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)

                    msgLine = " AL " & GetDataStandard(.Item("AL").AddDays(-1))
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
                End If
            End With

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
            GRP_GEST.ADD_LINEA_SEPARATRICE()

            ' The counting loop is skipped when no object rows were loaded into the array.
            If Not IsNothing(selezione) AndAlso Not IsNothing(matricolaServizio) Then

                Dim i As Integer
                Dim obj As String
                Dim TIPOOBJ As String

                Dim idMat As String
                For i = 0 To UBound(matricolaServizio)
                    ' Logically deleted rows are neither counted nor listed.
                    If Not matricolaServizio(i).LOGICALDELETED Then
                        obj = matricolaServizio(i).Item("ID_OBJ")
                        ' ID_OBJ holds the category in its first three characters and the item id
                        ' in the rest, using 1-based Mid: "OMB12" gives TIPOOBJ "OMB" and idMat
                        ' "12".
                        TIPOOBJ = Mid(obj, 1, 3)
                        idMat = Mid(obj, 4)
                        Select Case TIPOOBJ
                            Case "OMB"
                                ' The first item is appended without a separator and later ones
                                ' with a leading "-", so three umbrellas give "d1-d2-d3", where
                                ' each part is the description MAPPA_GET_DESCNAME_OBJ returns for
                                ' that object on the current map.
                                If _numOmbrelloni = 0 Then
                                    _listaOmbrelloni += MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                Else
                                    _listaOmbrelloni += "-" & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                End If
                                _numOmbrelloni += 1
                            Case "TEN"
                                If _numTende = 0 Then
                                    _listaTende += MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                Else
                                    _listaTende += "-" & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                End If
                                _numTende += 1
                            Case "CAB"
                                If _numCabine = 0 Then
                                    _listaCabine += MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                Else
                                    _listaCabine += "-" & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                End If
                                _numCabine += 1
                            Case "PAR"
                                If _numParcheggi = 0 Then
                                    _listaParcheggi += MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                Else
                                    _listaParcheggi += "-" & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, obj)
                                End If
                                _numParcheggi += 1
                            Case "GAM"
                                ' Each GAM row adds one to the counter its suffix selects; any
                                ' other suffix is ignored, as is any prefix not listed here, such
                                ' as the ACC and AC2 rows added by IMPEGNO_InserimentoAcconto.
                                Select Case idMat
                                    Case "1"
                                        _numMaxSdraioLettini += 1
                                    Case "2"
                                        _numMaxSedie += 1
                                    Case "3"
                                        _numMaxLettini += 1
                                    Case Else
                                End Select

                        End Select

                    End If
                Next

            End If


            ' A count of 1 prints the singular label and a count above 1 prints the plural label;
            ' 0 falls to Case Else and prints nothing.
            Select Case _numOmbrelloni
                Case 1
                    msgLine = "Ombrellone " & _listaOmbrelloni
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Is > 1
                    msgLine = "Ombrelloni " & _listaOmbrelloni
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Else
            End Select

            Select Case _numTende
                Case 1
                    msgLine = "Tenda " & _listaTende
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Is > 1
                    msgLine = "Tende " & _listaTende
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Else
            End Select

            Select Case _numCabine
                Case 1
                    msgLine = "Cabina " & _listaCabine
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Is > 1
                    msgLine = "Cabine " & _listaCabine
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Else
            End Select

            Select Case _numParcheggi
                Case 1
                    msgLine = "Parcheggio " & _listaParcheggi
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Is > 1
                    msgLine = "Parcheggi " & _listaParcheggi
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Else
            End Select


            ' GAM counts print as a number followed by a label; "Sdraio" is used for both one and
            ' many.
            Select Case _numMaxSdraioLettini
                Case 1
                    msgLine = "1 Sdraio "
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Is > 1
                    msgLine = _numMaxSdraioLettini & " Sdraio "
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Else
            End Select

            Select Case _numMaxSedie
                Case 1
                    msgLine = "1 Sedia "
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Is > 1
                    msgLine = _numMaxSedie & " Sedie "
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Else
            End Select

            Select Case _numMaxLettini
                Case 1
                    msgLine = "1 Lettino "
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Is > 1
                    msgLine = _numMaxLettini & " Lettini "
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Near)
                Case Else
            End Select

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)


            GRP_GEST.ADD_LINEA_SEPARATRICE()


            ' STAMPA sends the accumulated content to the printer, then the field is cleared so
            ' the next print starts from a new instance.
            GRP_GEST.STAMPA()
            GRP_GEST = Nothing


        Catch ex As Exception
            ' Print errors are reported here and not rethrown, so when this routine is used as
            ' part of a larger flow, a printing failure does not stop that flow.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' Prints a reminder slip for an agreement discount: the same header as the summary, preceded
    ''' by a "Prenotazione cliente" title, then the discount amount and today's date. Nothing is
    ''' printed for an amount of zero or less, a blank ID, or a blank printer name.
    ''' IMPEGNO_InserimentoAcconto calls it in mode 2, and because errors are reported here rather
    ''' than rethrown, a failed print does not stop the discount line from being saved.
    ''' </summary>
    Private Sub StampaPromemoriaScontoConvenzione(ByVal IDImp As String, ByVal ScontoConvenzione As Decimal)
        Try

            If ScontoConvenzione <= 0 Then
                Return
            End If

            If IDImp.Trim = "" Or _VG_SELRILIA_stampanteRiepilogo.Trim = "" Then
                Return
            End If


            GRP_GEST = New GestioneGrafica(System.Drawing.Color.White, _LC, _FNT1, StringAlignment.Near, Brushes.Black, Pens.Black, _VG_SELRILIA_stampanteRiepilogo)


            Dim selezione As Queen = Nothing
            selezione = New Queen(_ImpegniTableName, IDImp)

            Dim matricolaServizio() As Queen = Nothing
            Call Queen.FormatMatrixBridge2("IDIMPEGNO", selezione.ID, _ImpegniOggettiTableName, "", matricolaServizio)

#Region "Conteggio Servizi di tipo OMBRELLONE, TENDA, LETTINO, SDRAIO, SEDIA e CABINA"
            Dim _numOmbrelloni As Integer = 0
            Dim _listaOmbrelloni As String = ""
            Dim _numTende As Integer = 0
            Dim _listaTende As String = ""
            Dim _numCabine As Integer = 0
            Dim _listaCabine As String = ""
            Dim _numParcheggi As Integer = 0
            Dim _listaParcheggi As String = ""

            Dim _numMaxSdraioLettini As Integer = 0
            Dim _numMaxSedie As Integer = 0
            Dim _numMaxLettini As Integer = 0
#End Region

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
            GRP_GEST.ADD_LINEA_SEPARATRICE()


            Dim msgLine As String
            msgLine = _VG_SELRILIA_nomeBagno
            GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size + 4, FontStyle.Bold), StringAlignment.Center)

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)


            With selezione
                msgLine = "Prenotazione cliente"
                GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)

                ' Mid from position 15 drops the first 14 characters of DENOMINAZIONE, so a
                ' 20-character value prints only its last 6, and a value shorter than 15
                ' characters prints as an empty line.
                msgLine = Mid(.Item("DENOMINAZIONE"), 15)
                GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)


                If .Item("DAL") = .Item("AL").AddDays(-1) Then
                    msgLine = " PER IL " & GetDataStandard(.Item("DAL"))
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
                Else
                    msgLine = " DAL " & GetDataStandard(.Item("DAL"))
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)

                    msgLine = " AL " & GetDataStandard(.Item("AL").AddDays(-1))
                    GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
                End If
            End With

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
            GRP_GEST.ADD_LINEA_SEPARATRICE()


            msgLine = "SCONTO CONVENZIONE"
            GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Center)

            ' stdFRM formats the amount and the euro sign is appended; the date on the next line
            ' is the moment of printing.
            msgLine = stdFRM(ScontoConvenzione) & " €"
            GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Center)

            msgLine = "DEL " & GetDataStandard(Now)
            GRP_GEST.ADD_TESTO(msgLine, New Font(_FNT2.Name, _FNT2.Size, FontStyle.Regular), StringAlignment.Center)

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
            GRP_GEST.ADD_LINEA_SEPARATRICE()



            GRP_GEST.STAMPA()
            GRP_GEST = Nothing


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


    ''' <summary>
    ''' A short click asks for an advance (mode 1) and a long click asks for an agreement discount
    ''' (mode 2). The client code is read only on a short click, so for a discount codCliente stays
    ''' "".
    ''' </summary>
    Private Sub _btn_SELRILIA_Acconto_N_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _btn_SELRILIA_Acconto_N.ClickPlus
        Try

            Dim codCliente As String = ""
            If (Not longClick) AndAlso (Not IsNothing(_ImpegniQueen)) Then codCliente = _ImpegniQueen.Item("CODCLIENTE").trim

            ' Both buffers are reset before the keypad opens, so a value or cancel flag left over
            ' from an earlier entry cannot be reused.
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            Dim Titolo As String = IIf(longClick, "Inserire lo sconto convenzione...", "Inserire l'acconto...")


            _tastNum = New V006_CommonKeypad(Me.ParentForm, Titolo, 0, False, True, False, 2, True)
            ' ShowDialog blocks until the keypad closes; its event handlers fill the buffers
            ' during that time.
            _tastNum.ShowDialog()
            _tastNum = Nothing

            If (_bufferAnnulloTastierino <> True) Then
                ' Only a confirmed positive value continues; zero, a negative value, or a cancel
                ' leaves the booking unchanged without any message.
                If _bufferTastierino > 0 Then

                    If GETIDIMPEGNOCORRENTE() <> "" Then

                        Dim denominazioneCliente As String = ""
                        ' For temporary clients the name is stored in the code after the "TMP"
                        ' prefix, so "TMPABC" gives "ABC". Other codes are resolved through
                        ' IMPEGNI_GET_DENOMINAZIONE_CLIENTE. This lookup uses _ImpegniQueen even
                        ' on a long click.
                        If Mid(_ImpegniQueen.Item("CODCLIENTE").trim, 1, 3) = "TMP" Then
                            denominazioneCliente = Mid(_ImpegniQueen.Item("CODCLIENTE"), 4)
                        Else
                            denominazioneCliente = IMPEGNI_GET_DENOMINAZIONE_CLIENTE(_ImpegniQueen.Item("CODCLIENTE"))
                        End If
                        ' IIf evaluates both branches and returns Object; here it selects mode 2
                        ' for a long click and mode 1 otherwise.
                        IMPEGNO_InserimentoAcconto(GETIDIMPEGNOCORRENTE(), _bufferTastierino, codCliente, denominazioneCliente, IIf(longClick, 2, 1))
                    End If
                End If
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Records an advance or a discount as a line object with a negative total on the booking. In
    ''' mode 2 it prints the discount reminder first; in every other mode the receipt document must
    ''' be issued first, and a failure ends the routine with the booking unchanged. It then saves
    ''' the header and objects in one transaction and resyncs the receipt when the booking's account
    ''' is the one currently open. Errors are rethrown for the caller to report.
    ''' </summary>
    Private Sub IMPEGNO_InserimentoAcconto(ByVal IDImp As String, ByVal valoreAcconto As Decimal, ByVal codCliente As String, ByVal denominazioneCliente As String, ByVal MODE As Byte)
        Try

            If valoreAcconto <= 0 Then
                Return
            End If

            If IDImp.Trim = "" Then
                ' A blank ID raises an error here, whereas the print routines simply return; the
                ' button handler's Catch shows the message.
                Throw New Exception("Codice impegno non valido.")
            End If

            Dim prefissoServizio As String

            ' The prefix keeps advance rows (ACC) apart from discount rows (AC2) in ID_OBJ.
            prefissoServizio = IIf(MODE = 2, "AC2", "ACC")

            Select Case MODE
                Case 2

                    StampaPromemoriaScontoConvenzione(IDImp, valoreAcconto)
                Case Else


                    If Not IMPEGNO_InserimentoAcconto_SUB_Document(IDImp, valoreAcconto, codCliente, denominazioneCliente) Then
                        Exit Sub
                    End If
            End Select

            Dim selezione As Queen = Nothing
            selezione = New Queen(_ImpegniTableName, IDImp)

            Dim objects() As Queen = Nothing
            Call Queen.FormatMatrixBridge2("IDIMPEGNO", selezione.ID, _ImpegniOggettiTableName, "", objects)


            If Not IsNothing(selezione) Then


                Dim idObject As Integer
                Dim newObj2 As Boolean

                Dim objectID As String
                Dim i As Integer

                idObject = 0
                newObj2 = False

                ' Looks for the smallest n from 1 upward for which no non-deleted object has
                ' ID_OBJ equal to prefix & n. With ACC1 active and ACC2 deleted, n becomes 2, so
                ' the ids of deleted rows are reused.
                Do
                    newObj2 = False
                    idObject = idObject + 1
                    objectID = prefissoServizio & idObject.ToString

                    If Not IsNothing(objects) Then
                        For i = 0 To UBound(objects)
                            If Not objects(i).LOGICALDELETED Then
                                If objects(i).Item("ID_OBJ") = objectID Then
                                    newObj2 = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                Loop Until newObj2 = False


                ' The new element is appended at the end of the array, so UBound selects it for
                ' filling.
                Call Queen.AddNewMatrixElement(objects, _ImpegniOggettiTableName)
                With objects(UBound(objects))
                    .Item("IDIMPEGNO") = selezione.ID
                    ' The line is dated today as a single day, copies the booking's STATO, and
                    ' stores the amount negated: an advance of 50 is saved as TOTALE -50 with VAT
                    ' rate 0 and quantity 1.
                    .Item("DAL") = Now.Date
                    .Item("AL") = Now.Date
                    .Item("STATO") = selezione.Item("STATO")
                    .Item("ID_OBJ") = prefissoServizio & idObject.ToString
                    .Item("TOTALE") = -valoreAcconto
                    .Item("ALIVA") = 0
                    .Item("QUANTITA") = 1
                End With

                Dim myConn2 As New SqlConnection
                Dim myTrans2 As SqlTransaction = Nothing
                Try
                    myConn2.ConnectionString = GestioneDB.CNS
                    myConn2.Open()

                    ' The header and all object rows are written in the same transaction, so
                    ' either all of them are committed or, on error, all are rolled back.
                    myTrans2 = myConn2.BeginTransaction(IsolationLevel.ReadUncommitted)

                    'Synch header DB
                    selezione.Update_DB(myConn2, myTrans2)
                    'Synch table DB
                    Call Queen.SyncMatrix(objects, myConn2, myTrans2)

                    'Commit
                    myTrans2.Commit()

                Catch ex_Transaction As Exception
                    ' Rollback runs only if the transaction was started; the error is then
                    ' rethrown, and KillConn in Finally runs on both the success and the failure
                    ' path.
                    If Not IsNothing(myTrans2) Then myTrans2.Rollback()
                    Throw ex_Transaction
                Finally
                    GestioneDB.KillConn(myConn2)
                End Try


                ' A value of -1 means the booking has no linked account; when the linked account
                ' is the one shown in the receipt control, the receipt is resynced from the
                ' booking so the new line appears there.
                Dim idConto As Integer = LINK_GET_IDCONTO(selezione.ID)
                If idConto > -1 Then
                    If idConto = (CType(Me.Parent, A010_Principale)).A012_Scontrino1.idContoAttuale Then
                        INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(selezione.ID, False)
                    End If
                End If

            End If

        Catch ex As Exception
            ' Rethrown so that the button handler reports the error.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Drives the receipt control in a fixed order: it loads account 4998 and clears it, sets the
    ''' client, presses the button linked to _VG_SELRILIA_ACC_CodiceAssociato, sets the description
    ''' and price, stores the client name, and finally calls CTRLREMOTO_Acconto. The Boolean
    ''' returned by that last call becomes the result, and False tells the caller to stop.
    ''' </summary>
    Private Function IMPEGNO_InserimentoAcconto_SUB_Document(ByVal IDImp As String, ByVal valoreAcconto As Decimal, ByVal codCliente As String, ByVal denominazioneCliente As String) As Boolean

        Dim retValue As Boolean = False
        Try


            With CType(Me.Parent, A010_Principale).A012_Scontrino1

                .CaricaDatiContoAttivo(4998)
                .CTRLREMOTO_CancellaConto(False)



                ' Temporary clients are entered as the generic client; the same "TMP" test is
                ' passed on to CTRLREMOTO_Acconto.
                If Mid(codCliente, 1, 3) = "TMP" Then
                    .SetClienteGenerico(False, False)
                Else
                    .SetClienteCorrente(codCliente, False, False)
                End If

                Call .RICEZIONE_TOUCH_PULSANTE_CLICK(_VG_SELRILIA_ACC_CodiceAssociato)

                ' The description is "1", then 20 spaces, then "Acconto " and today's date; it and
                ' the price are set after the button press, on the current article.
                Call .ImpostaDescrizioneArticoloCorrente("1" & New String(" "c, 20) & "Acconto " & GetDataStandard(Now.Date), False)
                Call .ImpostaPrezzoArticoloCorrente(valoreAcconto)
                ' The name is stored before CTRLREMOTO_Acconto runs, so it is already set when the
                ' document is issued.
                .SELRILIA_DENOMINAZIONE_CLIENTE_Buffer = denominazioneCliente

                retValue = .CTRLREMOTO_Acconto(IDImp, Mid(codCliente, 1, 3) = "TMP")

            End With


        Catch ex As Exception
            Throw ex
        End Try

        Return retValue

    End Function


#Region "NUMERIC KEYPAD"

    ''' <summary>
    ''' The confirmed value goes into the buffer that the button handler reads after the dialog
    ''' closes; the percentage and single-item flags are ignored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try

            _bufferTastierino = valore

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Intermediate value changes are not used.
    ''' </summary>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' The cancel flag makes the button handler skip the insertion, even if a value was confirmed
    ''' earlier in the same dialog.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try

            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region


End Class
