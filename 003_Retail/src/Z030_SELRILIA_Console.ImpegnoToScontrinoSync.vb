' Brings a booking and its booked objects into a receipt account held by the A012_Scontrino1
' control of the parent A010_Principale form. The function finds or creates the account linked to
' the booking, calls LINK_RESET_SYNC, then for the package, each object with positive quantity and
' the convention discount finds or creates a receipt line and overwrites its description, quantity
' and price, calling LINK_SET_SYNC_IDRIGA for each. LINK_DELETE_UNSYNC runs only after every line
' has been set, so the reset must come first and the set calls must all come before it. Missing
' lines are created by simulating a product button click after filling the receipt's SELRILIA
' buffers, and the new line ID is then read back through the link table.
Imports Retail.A010_Principale.StatiPanDin

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Crea/sincronizza il conto associato all'impegno passato.
    ''' </summary>
    ''' <param name="IDImp">ID dell'impegno.</param>
    ''' <returns>Numero del conto associato all'impegno.</returns>
    Private Function INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(ByVal IDImp As String, Optional ByVal vaiAlConto As Boolean = False) As Integer
        ' Stays -1 when the ID is blank, or when an exception is thrown before an account is found
        ' or created; that value is returned at the end.
        Dim IDC As Integer = -1
        Try
            ' A blank or whitespace-only ID returns -1 without touching the receipt; a Nothing ID
            ' throws here and ends in the Catch block.
            If IDImp.Trim = "" Then Return IDC
            Dim ImpegnoMTRX As Queen = Nothing
            ImpegnoMTRX = New Queen(Me._ImpegniTableName, IDImp)
            Dim ImpegniObjMTRX() As Queen = Nothing
            ' Fills ImpegniObjMTRX with the object rows whose IDIMPEGNO matches the booking; the
            ' array is tested for Nothing before the loop.
            Queen.FormatMatrixBridge2("IDIMPEGNO", ImpegnoMTRX.ID, Me._ImpegniOggettiTableName, "", ImpegniObjMTRX)
            IDC = LINK_GET_IDCONTO(IDImp)
            ' No account is linked yet, so one is created; a second -1 aborts the whole sync
            ' through the Catch block.
            If IDC = -1 Then
                IDC = LINK_INSERT_IDCONTO(IDImp)
                If IDC = -1 Then Throw New Exception("Creazione link al conto non riuscita.")
                ' A freshly created account is loaded and initialised with a generic customer
                ' before any line is added.
                With CType(Me.Parent, A010_Principale).A012_Scontrino1
                    .CaricaDatiContoAttivo(IDC)
                    .SetClienteGenerico(False, False)
                    .CTRLREMOTO_CancellaConto(False)
                End With
            End If
            ' Reloaded on both paths, so every line edit below applies to this account.
            CType(Me.Parent, A010_Principale).A012_Scontrino1.CaricaDatiContoAttivo(IDC)
            ' Must run before any LINK_SET_SYNC_IDRIGA call, because the sync marks set below
            ' decide what LINK_DELETE_UNSYNC keeps at the end.
            LINK_RESET_SYNC(IDImp)
            ' Sum of price times quantity over every processed object except deposits; it is the
            ' base for the convention discount. The package line itself is not added.
            Dim AccomodationSum As Decimal = 0.0#
            Dim PACK_Nome As String = ""
            Dim PACK_PrezzoMedio As Decimal = 0.0#
            ' Counts of each object type included in the package. Each unlinked object of that
            ' type uses up one count instead of getting its own line, e.g. N_OMB = 1 with two new
            ' OMB objects: the first takes the count to 0 and is skipped, the second gets an OMB
            ' product line.
            Dim PACK_N_OMB As Integer = 0
            Dim PACK_N_TEN As Integer = 0
            Dim PACK_N_CAB As Integer = 0
            Dim PACK_N_PAR As Integer = 0
            Dim PACK_N_GAM1 As Integer = 0
            Dim PACK_N_GAM2 As Integer = 0
            Dim PACK_N_GAM3 As Integer = 0
            ' The package line is handled only when the booking has an IDPACCHETTO.
            If ImpegnoMTRX("IDPACCHETTO") <> "" Then
                Dim PACK_MTRX As Queen = Nothing
                PACK_MTRX = New Queen("Z1_SELRILIA_PACCHETTI", ImpegnoMTRX("IDPACCHETTO"))
                PACK_Nome = PACK_MTRX("DENOMINAZIONE")
                PACK_PrezzoMedio = PACK_MTRX("PRZ_MEDIA")
                PACK_N_OMB = PACK_MTRX("N_OMB")
                PACK_N_TEN = PACK_MTRX("N_TEN")
                PACK_N_CAB = PACK_MTRX("N_CAB")
                PACK_N_PAR = PACK_MTRX("N_PAR")
                PACK_N_GAM1 = PACK_MTRX("N_GAM1")
                PACK_N_GAM2 = PACK_MTRX("N_GAM2")
                PACK_N_GAM3 = PACK_MTRX("N_GAM3")
                ' "PCK" is the pseudo object key under which the package line is linked.
                Dim rigaPack As Integer = LINK_GET_IDRIGA(IDImp, "PCK")
                If rigaPack = -1 Then
                    With CType(Me.Parent, A010_Principale).A012_Scontrino1
                        ' The buffers must be set before the click, so the inserted product gets
                        ' linked to this booking and key; the line ID is then read back through
                        ' the link.
                        .SELRILIA_IDIMPEGNO_Buffer = IDImp
                        .SELRILIA_IDIMPEGNOOGGETTO_Buffer = "PCK"
                        .SELRILIA_trigger_LinkProdottoInserito = True
                        .RICEZIONE_TOUCH_PULSANTE_CLICK(_VG_SELRILIA_PCK_CodiceAssociato)
                    End With
                    rigaPack = LINK_GET_IDRIGA(IDImp, "PCK")
                End If
                'Impostazione riga PCK.
                Dim PACK_desc As String = PACK_Nome
                ' The package is always one unit at the package's PRZ_MEDIA.
                Dim PACK_qta As Decimal = 1.0#
                Dim PACK_prz As Decimal = PACK_PrezzoMedio
                Dim aScontr As A012_Scontrino = CType(Me.Parent, A010_Principale).A012_Scontrino1
                With aScontr
                    .ImpostaDescrizioneByIDRiga(rigaPack, PACK_desc)
                    .ImpostaQuantitaByIDRiga(rigaPack, PACK_qta)
                    .ImpostaPrezzoByIDRiga(rigaPack, PACK_prz)
                End With
                LINK_SET_SYNC_IDRIGA(IDImp, "PCK", rigaPack)
            End If
            Dim VariazioneTotale As Decimal = 0.0#
            If Not IsNothing(ImpegniObjMTRX) Then
                ' Each object is looked up by its ID_OBJ in the link table, so an object already
                ' on the receipt keeps its line and is only rewritten.
                For cntO As Integer = 0 To UBound(ImpegniObjMTRX)
                    Dim ObjQta As Decimal = ImpegniObjMTRX(cntO)("QUANTITA")
                    ' Objects with zero or negative quantity are skipped entirely. Their links
                    ' keep the reset state, and the TOTALE / QUANTITA divisions below never see
                    ' zero.
                    If ObjQta > 0 Then
                        Dim Rigaida As Integer = LINK_GET_IDRIGA(IDImp, ImpegniObjMTRX(cntO)("ID_OBJ"))
                        If Rigaida = -1 Then
                            Dim objCod As String = ""
                            ' The first three characters of ID_OBJ pick the category, and for GAM
                            ' the fourth character picks the subtype. Package counts are used up
                            ' only here, so only for objects that have no line yet.
                            Select Case Mid(ImpegniObjMTRX(cntO)("ID_OBJ"), 1, 3)
                                Case "OMB"
                                    If PACK_N_OMB <= 0 Then
                                        objCod = _VG_SELRILIA_OMB_CodiceAssociato
                                    Else
                                        PACK_N_OMB -= 1
                                        Continue For
                                    End If
                                Case "TEN"
                                    If PACK_N_TEN <= 0 Then
                                        objCod = _VG_SELRILIA_TEN_CodiceAssociato
                                    Else
                                        PACK_N_TEN -= 1
                                        Continue For
                                    End If
                                Case "CAB"
                                    If PACK_N_CAB <= 0 Then
                                        objCod = _VG_SELRILIA_CAB_CodiceAssociato
                                    Else
                                        PACK_N_CAB -= 1
                                        Continue For
                                    End If
                                Case "PAR"
                                    If PACK_N_PAR <= 0 Then
                                        objCod = _VG_SELRILIA_PAR_CodiceAssociato
                                    Else
                                        PACK_N_PAR -= 1
                                        Continue For
                                    End If
                                Case "GAM"
                                    Select Case Mid(ImpegniObjMTRX(cntO)("ID_OBJ"), 4, 1)
                                        Case "1"
                                            If PACK_N_GAM1 <= 0 Then
                                                objCod = _VG_SELRILIA_GAM1_CodiceAssociato
                                            Else
                                                PACK_N_GAM1 -= 1
                                                Continue For
                                            End If
                                        Case "2"
                                            If PACK_N_GAM2 <= 0 Then
                                                objCod = _VG_SELRILIA_GAM2_CodiceAssociato
                                            Else
                                                PACK_N_GAM2 -= 1
                                                Continue For
                                            End If
                                        Case "3"
                                            If PACK_N_GAM3 <= 0 Then
                                                objCod = _VG_SELRILIA_GAM3_CodiceAssociato
                                            Else
                                                PACK_N_GAM3 -= 1
                                                Continue For
                                            End If
                                    End Select
                                ' Deposits always get their own product line, whatever the package
                                ' contents.
                                Case "ACC"
                                    objCod = _VG_SELRILIA_ACC_CodiceAssociato
                                Case "AC2"
                                    ' AC2 objects never get a receipt line; their unit amount is
                                    ' summed into a total adjustment, e.g. TOTALE 30 with QUANTITA
                                    ' 2 adds 15. This happens only while the object has no linked
                                    ' line.
                                    VariazioneTotale += ImpegniObjMTRX(cntO)("TOTALE") / ObjQta
                                    Continue For
                            End Select
                            ' objCod stays empty for an unknown category, for a GAM subtype other
                            ' than 1 to 3, or when the configured code is blank. The throw then
                            ' skips the rest, including LINK_DELETE_UNSYNC, though lines already
                            ' edited stay edited.
                            If objCod.Trim <> "" Then
                                With CType(Me.Parent, A010_Principale).A012_Scontrino1
                                    .SELRILIA_IDIMPEGNO_Buffer = IDImp
                                    .SELRILIA_IDIMPEGNOOGGETTO_Buffer = ImpegniObjMTRX(cntO)("ID_OBJ")
                                    .SELRILIA_trigger_LinkProdottoInserito = True
                                    .RICEZIONE_TOUCH_PULSANTE_CLICK(objCod)
                                End With
                            Else
                                Throw New Exception("Creazione link all'oggetto " & ImpegniObjMTRX(cntO)("ID_OBJ") & " non riuscita.")
                            End If
                            Rigaida = LINK_GET_IDRIGA(IDImp, ImpegniObjMTRX(cntO)("ID_OBJ"))
                        End If
                        ' These defaults stay empty and zero for AC2 and for unrecognised GAM
                        ' subtypes that reach this point with an existing line.
                        Dim OBJ_desc As String = ""
                        Dim OBJ_qta As Decimal = ObjQta
                        Dim OBJ_prz As Decimal = 0.0#
                        Select Case Mid(ImpegniObjMTRX(cntO)("ID_OBJ"), 1, 3)
                            Case "OMB"
                                ' The description holds the object's name on the current map and
                                ' the day count from DAL to AL, e.g. dates seven days apart give
                                ' "per 7 gg".
                                OBJ_desc = "OMB. " & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, ImpegniObjMTRX(cntO)("ID_OBJ")) & " per " & DateDiff(DateInterval.Day, CDate(ImpegniObjMTRX(cntO)("DAL")), CDate(ImpegniObjMTRX(cntO)("AL"))) & " gg"
                                ' Unit price is the object total divided by quantity, e.g. TOTALE
                                ' 140 and QUANTITA 2 give 70, so the line totals 140.
                                OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE") / ObjQta
                            Case "TEN"
                                OBJ_desc = "TEN. " & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, ImpegniObjMTRX(cntO)("ID_OBJ")) & " per " & DateDiff(DateInterval.Day, CDate(ImpegniObjMTRX(cntO)("DAL")), CDate(ImpegniObjMTRX(cntO)("AL"))) & " gg"
                                OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE") / ObjQta
                            Case "CAB"
                                OBJ_desc = "CAB. " & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, ImpegniObjMTRX(cntO)("ID_OBJ")) & " per " & DateDiff(DateInterval.Day, CDate(ImpegniObjMTRX(cntO)("DAL")), CDate(ImpegniObjMTRX(cntO)("AL"))) & " gg"
                                OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE") / ObjQta
                            Case "PAR"
                                OBJ_desc = "PAR. " & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, ImpegniObjMTRX(cntO)("ID_OBJ")) & " per " & DateDiff(DateInterval.Day, CDate(ImpegniObjMTRX(cntO)("DAL")), CDate(ImpegniObjMTRX(cntO)("AL"))) & " gg"
                                OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE") / ObjQta
                            Case "GAM"
                                Select Case Mid(ImpegniObjMTRX(cntO)("ID_OBJ"), 4, 1)
                                    Case "1"
                                        OBJ_desc = "Sdraio per " & DateDiff(DateInterval.Day, CDate(ImpegniObjMTRX(cntO)("DAL")), CDate(ImpegniObjMTRX(cntO)("AL"))) & " gg"
                                        ' Unlike the other types, GAM lines use the whole TOTALE
                                        ' as the unit price while the quantity stays QUANTITA, so
                                        ' TOTALE 10 with QUANTITA 3 makes a 30 line and adds 30 to
                                        ' AccomodationSum.
                                        OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE")
                                    Case "2"
                                        OBJ_desc = "Sedia per " & DateDiff(DateInterval.Day, CDate(ImpegniObjMTRX(cntO)("DAL")), CDate(ImpegniObjMTRX(cntO)("AL"))) & " gg"
                                        OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE")
                                    Case "3"
                                        OBJ_desc = "Lettino per " & DateDiff(DateInterval.Day, CDate(ImpegniObjMTRX(cntO)("DAL")), CDate(ImpegniObjMTRX(cntO)("AL"))) & " gg"
                                        OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE")
                                End Select
                            Case "ACC"
                                ' The deposit is described by its DAL date, formatted through
                                ' F_Data.GetDataStandard in mode 1.
                                OBJ_desc = "Acconto " & F_Data.GetDataStandard(CDate(ImpegniObjMTRX(cntO)("DAL")), 1)
                                OBJ_prz = ImpegniObjMTRX(cntO)("TOTALE") / ObjQta
                            Case "AC2"
                        End Select
                        ' Only deposits are left out of the discount base; an AC2 row reaching
                        ' here adds zero.
                        If Not Mid(ImpegniObjMTRX(cntO)("ID_OBJ"), 1, 3) = "ACC" Then
                            AccomodationSum += OBJ_prz * OBJ_qta
                        End If
                        ' Description, quantity and price are overwritten on every sync, so manual
                        ' edits to these lines are replaced by booking data.
                        With CType(Me.Parent, A010_Principale).A012_Scontrino1
                            .ImpostaDescrizioneByIDRiga(Rigaida, OBJ_desc)
                            .ImpostaQuantitaByIDRiga(Rigaida, OBJ_qta)
                            .ImpostaPrezzoByIDRiga(Rigaida, OBJ_prz)
                        End With
                        LINK_SET_SYNC_IDRIGA(IDImp, ImpegniObjMTRX(cntO)("ID_OBJ"), Rigaida)
                    End If
                Next
            End If
            ' The convention discount line is handled only when the booking has an IDCONVENZIONE,
            ' under the pseudo key "CON".
            If ImpegnoMTRX("IDCONVENZIONE") <> "" Then
                Dim rigaCon As Integer = LINK_GET_IDRIGA(IDImp, "CON")
                If rigaCon = -1 Then
                    With CType(Me.Parent, A010_Principale).A012_Scontrino1
                        .SELRILIA_IDIMPEGNO_Buffer = IDImp
                        .SELRILIA_IDIMPEGNOOGGETTO_Buffer = "CON"
                        .SELRILIA_trigger_LinkProdottoInserito = True
                        .RICEZIONE_TOUCH_PULSANTE_CLICK(_VG_SELRILIA_CON_CodiceAssociato)
                    End With
                    rigaCon = LINK_GET_IDRIGA(IDImp, "CON")
                End If
                'Impostazione riga CON.
                Dim CON_desc As String = "Sconto convenzione"
                Dim CON_qta As Decimal = 1.0#
                ' Computed after the object loop so AccomodationSum is complete; it receives the
                ' convention ID and that sum.
                Dim CON_prz As Decimal = IMPEGNI_GET_SCONTO_CONVENZIONE(ImpegnoMTRX("IDCONVENZIONE"), AccomodationSum)
                Dim aScontr As A012_Scontrino = CType(Me.Parent, A010_Principale).A012_Scontrino1
                With aScontr
                    .ImpostaDescrizioneByIDRiga(rigaCon, CON_desc)
                    .ImpostaQuantitaByIDRiga(rigaCon, CON_qta)
                    .ImpostaPrezzoByIDRiga(rigaCon, CON_prz)
                End With
                LINK_SET_SYNC_IDRIGA(IDImp, "CON", rigaCon)
            End If
            ' The adjustment is applied only when nonzero, through the receipt's remote-control
            ' entry point.
            If VariazioneTotale <> 0.0# Then
                CType(Me.Parent, A010_Principale).A012_Scontrino1.CTRLREMOTO_VariazioneSuTotale(VariazioneTotale)
            End If
            ' Runs after every line of this sync has been marked, with both the account and the
            ' booking.
            LINK_DELETE_UNSYNC(IDC, IDImp)
            With CType(Me.Parent, A010_Principale).A012_Scontrino1
                .SELRILIA_IDIMPEGNO_Buffer = IDImp
                ' Reloading the account makes the receipt show the rewritten lines.
                .CaricaDatiContoAttivo(IDC)
                ' Codes starting with "TMP" skip SetClienteCorrente. For every code, the buffer
                ' keeps the text from the fourth character on, e.g. "ABC123" gives "123".
                If Mid(ImpegnoMTRX("CODCLIENTE"), 1, 3) <> "TMP" Then .SetClienteCorrente(ImpegnoMTRX("CODCLIENTE"), True, False)
                .SELRILIA_DENOMINAZIONE_CLIENTE_Buffer = Mid(ImpegnoMTRX("CODCLIENTE"), 4)
            End With
            ' Only on request: the console is left through GOODBYE_FROM_SELRILIA and the parent's
            ' dynamic panel switches to VENDITA.
            If vaiAlConto Then
                GOODBYE_FROM_SELRILIA()
                CType(Me.Parent, A010_Principale).ImpostaPannelloDinamico(A010_Principale.StatiPanDin.VENDITA)
            End If
        Catch ex As Exception
            ' Errors are shown through Msg.Err and not rethrown, so the caller still receives
            ' whatever account number was reached, possibly a valid one after a partial sync.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        ' Returns the linked account number, or -1 when none was found or created.
        Return IDC
    End Function

End Class
