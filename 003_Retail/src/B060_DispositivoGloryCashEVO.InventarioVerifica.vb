' Shows a cash device's inventory on an inventory panel and flags the units that need verifying.
' SetInventory keeps the response in _BUFFER_LastInventary and first resets every panel control.
' It then fills in the dispensable counts and levels and the per-denomination cassette counts,
' finding each control by a name prefix plus a five-digit key, and writes the money totals. Last,
' it runs any pending one-shot print requests. SetVerifyInfo clears earlier warnings through
' SetWarningLabel, then raises new ones for each verify request whose val is
' FCC_RES_GETST_VERIFY_ON. SetInventory rethrows its errors, while SetVerifyInfo only logs them.
Imports System

Imports Retail.com.glory.fcc.service


Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

#Region "VARIABLES and BUFFER"


    'COLORI PER LIVELLI BancoMat
    '0,1,2-->Elementi presenti e disponibili
    '3-->Level(I)
    '4-->Level(L)

#End Region 'VARIABLES and BUFFER

#Region "INVENTORY"

    ''' <summary>
    ''' The panel is reset and then overlaid with only what this response reports, so a denomination
    ''' missing from the response ends up hidden with a count of "0". The panel shows the latest
    ''' inventory rather than adding onto the previous one.
    ''' </summary>
    Public Sub SetInventory(ByVal inv As com.glory.fcc.service.InventoryResponseType)
        Dim MiniCashUnits As com.glory.fcc.service.CashUnitType()
        Dim MiniCashUnitsType As com.glory.fcc.service.CashUnitsType()
        Dim MiniCashDeno As com.glory.fcc.service.DenominationType()
        Dim BankNoteMoneta() As String

        Try
            ' The response is stored before any control lookup, so it is kept even when a later
            ' step throws.
            _BUFFER_LastInventary = inv


            '1)Impostiamo il Pannello INVENTARIO
            '*****************************************
            'Imposto di default pictures e control
            BankNoteMoneta = {"00001", "00002", "00005", "00010", "00020", "00050", "00100", "00200", "00500", "01000", "02000", "05000", "10000", "20000", "50000", "CST_NOTE", "CST_COIN", "CST_MIX"}
            ' Each key must match a control name suffix. A missing control makes the Controls
            ' lookup return Nothing, and the member access that follows throws.
            For i As Integer = 0 To BankNoteMoneta.GetLength(0) - 1
                _panINVENTARIO.Controls("_pcb_" & BankNoteMoneta(i)).Visible = False

                CType(_panINVENTARIO.Controls("_lblCount_" & BankNoteMoneta(i)), Label).Text = "0"
                CType(_panINVENTARIO.Controls("_lblCount_" & BankNoteMoneta(i)), Label).Visible = False

                CType(_panINVENTARIO.Controls("_lblLevel_" & BankNoteMoneta(i)), Label).BackColor = Drawing.Color.Silver
                CType(_panINVENTARIO.Controls("_lblLevel_" & BankNoteMoneta(i)), Label).Visible = False

                ' Only the fifteen denomination keys have a "_lblCasse_" label. Resetting it to
                ' "0" matters because step 3 adds onto that label's current text.
                Select Case BankNoteMoneta(i)
                    Case "CST_NOTE", "CST_COIN", "CST_MIX"
                    Case Else
                        CType(_panINVENTARIO.Controls("_lblCasse_" & BankNoteMoneta(i)), Label).Text = "0"
                End Select
            Next


            '2) DISPENDABLES
            Dim Totalebanconote As Integer = 0
            Dim TotaleMonete As Integer = 0
            Dim key As String

            ' Only Cash entries of type FCC_RES_DISPENSABLE_INV feed the count and level columns.
            ' inv.Cash itself is not checked for Nothing, unlike CashUnits further down.
            For i As Integer = 0 To inv.Cash.GetLength(0) - 1
                If inv.Cash(i).type = FCC_RES_DISPENSABLE_INV Then
                    MiniCashDeno = inv.Cash(i).Denomination

                    ' An entry with no denominations is skipped entirely and adds nothing to
                    ' the totals.
                    If MiniCashDeno.GetLength(0) > 0 Then
                        For j As Integer = 0 To MiniCashDeno.GetLength(0) - 1

                            '############################################
                            '## PER GLORY VS CASSETTI NELLE CONTABILITA
                            '############################################
                            If MiniCashDeno(j).devid = DEVID_RBW100 Then ' _DevCash 

                                ' A face value outside the listed set is ignored entirely, leaving
                                ' its controls hidden and its amount out of the total.
                                Select Case MiniCashDeno(j).fv.Trim
                                    Case "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                        ' The face value is padded to five digits to form the key,
                                        ' for example "50" becomes 50 and then "00050", which
                                        ' selects "_lblCount_00050".
                                        key = Format(CType(MiniCashDeno(j).fv.Trim, Integer), "00000")

                                        CType(_panINVENTARIO.Controls("_lblCount_" & key), Label).Text = MiniCashDeno(j).Piece
                                        ' The denomination's Status picks the level colour from
                                        ' bkColors.
                                        CType(_panINVENTARIO.Controls("_lblLevel_" & key), Label).BackColor = bkColors(MiniCashDeno(j).Status)

                                        CType(_panINVENTARIO.Controls("_pcb_" & key), PictureBox).Visible = True
                                        CType(_panINVENTARIO.Controls("_lblCount_" & key), Label).Visible = True
                                        CType(_panINVENTARIO.Controls("_lblLevel_" & key), Label).Visible = True

                                        ' Amounts are kept in hundredths: 12 pieces with fv "500"
                                        ' add 6000, which is shown later as 60.00.
                                        Totalebanconote += CType(MiniCashDeno(j).Piece, Integer) * CType(MiniCashDeno(j).fv, Integer)
                                    Case Else

                                End Select
                            ElseIf MiniCashDeno(j).devid = DEVID_RCW100 Then ' _DevCoin 

                                Select Case MiniCashDeno(j).fv.Trim
                                    Case "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                        key = Format(CType(MiniCashDeno(j).fv.Trim, Integer), "00000")

                                        CType(_panINVENTARIO.Controls("_lblCount_" & key), Label).Text = MiniCashDeno(j).Piece
                                        CType(_panINVENTARIO.Controls("_lblLevel_" & key), Label).BackColor = bkColors(MiniCashDeno(j).Status)

                                        CType(_panINVENTARIO.Controls("_pcb_" & key), PictureBox).Visible = True
                                        CType(_panINVENTARIO.Controls("_lblCount_" & key), Label).Visible = True
                                        CType(_panINVENTARIO.Controls("_lblLevel_" & key), Label).Visible = True

                                        ' The coin total is built the same way, for example 40
                                        ' pieces of fv "20" add 800, shown as 8.00.
                                        TotaleMonete += CType(MiniCashDeno(j).Piece, Integer) * CType(MiniCashDeno(j).fv, Integer)
                                End Select
                            End If
                        Next
                    End If
                End If
            Next



            '3) CASSETTI
            Dim TotaleBanconoteCassetti As Integer = 0
            Dim TotaleMoneteCassetti As Integer = 0
            Dim TotaleOVFCassetti As Integer = 0

            Dim PieceB As Integer = 0
            Dim PieceC As Integer = 0
            Dim PieceD As Integer = 0

            ' When CashUnits is Nothing, every cassette label keeps its reset value and the
            ' cassette total stays 0.
            MiniCashUnitsType = inv.CashUnits
            If Not IsNothing(MiniCashUnitsType) Then

                For i As Integer = 0 To MiniCashUnitsType.GetLength(0) - 1
                    MiniCashUnits = MiniCashUnitsType(i).CashUnit

                    ' For DEVID_RBW100 only the five category unit numbers are counted; every
                    ' other unit of that device is skipped.
                    If MiniCashUnitsType(i).devid = DEVID_RBW100 Then
                        For k As Integer = 0 To MiniCashUnits.GetLength(0) - 1
                            ' unitno arrives as a string and is converted to Integer, so a
                            ' non-numeric value throws and goes up to the caller.
                            Select Case CType(MiniCashUnits(k).unitno, Integer)
                                Case UNITNO_RBW_CTGY1, UNITNO_RBW_CTGY2, UNITNO_RBW_CTGY3, UNITNO_RBW_CTGY4A, UNITNO_RBW_CTGY4B
                                    MiniCashDeno = MiniCashUnits(k).Denomination
                                    If Not IsNothing(MiniCashDeno) Then
                                        For j As Integer = 0 To MiniCashDeno.GetLength(0) - 1

                                            ' PieceB counts pieces across all category units. It
                                            ' is declared outside the device loop, so it would
                                            ' also keep adding across repeated DEVID_RBW100
                                            ' entries.
                                            PieceB += CType(MiniCashDeno(j).Piece, Double)

                                            ' The amount is multiplied as Double and rounded back
                                            ' with CInt. Every piece counts here, whatever its
                                            ' face value.
                                            TotaleBanconoteCassetti += CInt(CType(MiniCashDeno(j).Piece, Double) * CType(MiniCashDeno(j).fv, Double))

                                            Select Case MiniCashDeno(j).fv.Trim
                                                Case "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                                    key = Format(CType(MiniCashDeno(j).fv.Trim, Integer), "00000")

                                                    ' This adds instead of assigning because several
                                                    ' units can hold the same face value: a label
                                                    ' showing "3" plus 4 pieces becomes "7".
                                                    CType(_panINVENTARIO.Controls("_lblCasse_" & key), Label).Text = CType(CType(_panINVENTARIO.Controls("_lblCasse_" & key), Label).Text, Integer) + CType(MiniCashDeno(j).Piece, Integer)

                                            End Select
                                        Next
                                    End If
                            End Select
                        Next

                        ' The banknote cassette summary is shown only after all its units have
                        ' been summed.
                        _lblCount_CST_NOTE.Text = PieceB
                        _pcb_CST_NOTE.Visible = True
                        _lblCount_CST_NOTE.Visible = True
                        _lblLevel_CST_NOTE.Visible = True

                    ElseIf MiniCashUnitsType(i).devid = DEVID_RCW100 Then
                        ' The units of DEVID_RCW100 are scanned twice, first only for
                        ' UNITNO_RCW_OVF and then only for UNITNO_RCW_MIX. Their piece counts stay
                        ' separate in PieceC and PieceD, while both add into the same "_lblCasse_"
                        ' labels.
                        For k As Integer = 0 To MiniCashUnits.GetLength(0) - 1

                            Select Case CType(MiniCashUnits(k).unitno, Integer)

                                Case UNITNO_RCW_OVF
                                    MiniCashDeno = MiniCashUnits(k).Denomination
                                    If Not IsNothing(MiniCashDeno) Then
                                        For j As Integer = 0 To MiniCashDeno.GetLength(0) - 1

                                            PieceC += CType(MiniCashDeno(j).Piece, Double)

                                            ' The overflow amount has its own total, but it is
                                            ' still counted in the cassette and grand totals.
                                            TotaleOVFCassetti += CType(MiniCashDeno(j).Piece, Integer) * CType(MiniCashDeno(j).fv, Integer)

                                            Select Case MiniCashDeno(j).fv.Trim
                                                Case "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                                    key = Format(CType(MiniCashDeno(j).fv.Trim, Integer), "00000")

                                                    CType(_panINVENTARIO.Controls("_lblCasse_" & key), Label).Text = CType(CType(_panINVENTARIO.Controls("_lblCasse_" & key), Label).Text, Integer) + CType(MiniCashDeno(j).Piece, Integer)
                                            End Select
                                        Next
                                    End If
                            End Select
                        Next
                        _lblCount_CST_COIN.Text = PieceC
                        _pcb_CST_COIN.Visible = True
                        _lblCount_CST_COIN.Visible = True
                        _lblLevel_CST_COIN.Visible = True

                        ' The second pass only looks at the mixed unit, which fills PieceD and
                        ' TotaleMoneteCassetti.
                        For k As Integer = 0 To MiniCashUnits.GetLength(0) - 1

                            Select Case CType(MiniCashUnits(k).unitno, Integer)

                                Case UNITNO_RCW_MIX
                                    MiniCashDeno = MiniCashUnits(k).Denomination
                                    If Not IsNothing(MiniCashDeno) Then
                                        For j As Integer = 0 To MiniCashDeno.GetLength(0) - 1

                                            PieceD += CType(MiniCashDeno(j).Piece, Double)

                                            TotaleMoneteCassetti += CType(MiniCashDeno(j).Piece, Integer) * CType(MiniCashDeno(j).fv, Integer)

                                            Select Case MiniCashDeno(j).fv.Trim
                                                Case "1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                                    key = Format(CType(MiniCashDeno(j).fv.Trim, Integer), "00000")

                                                    CType(_panINVENTARIO.Controls("_lblCasse_" & key), Label).Text = CType(CType(_panINVENTARIO.Controls("_lblCasse_" & key), Label).Text, Integer) + CType(MiniCashDeno(j).Piece, Integer)
                                            End Select
                                        Next
                                    End If
                            End Select
                        Next

                        _lblCount_CST_MIX.Text = PieceD
                        _pcb_CST_MIX.Visible = True
                        _lblCount_CST_MIX.Visible = True
                        _lblLevel_CST_MIX.Visible = True

                    End If
                Next
                '# DEVICE

            End If
            '# INVENTORY

            _lblTotBanconote.Text = Format(Totalebanconote / 100, "#,##0.00")
            _lblTotMonete.Text = Format(TotaleMonete / 100, "#,##0.00")
            ' The cassette total combines the banknote, overflow and mixed cassette amounts; the
            ' grand total adds the two dispensable totals on top.
            _lblTotCassetto.Text = Format((TotaleBanconoteCassetti + TotaleOVFCassetti + TotaleMoneteCassetti) / 100, "#,##0.00")
            _lblTotale.Text = Format((TotaleBanconoteCassetti + TotaleOVFCassetti + TotaleMoneteCassetti + Totalebanconote + TotaleMonete) / 100, "#,##0.00")

            ' Each trigger is cleared before its print runs, so a request prints at most once even
            ' if printing throws.
            If _StampaRapportoTrigger Then
                _StampaRapportoTrigger = False
                StampaArchiviazioneDifferenziale()
            End If


            If _StampaCassettoTrigger Then
                _StampaCassettoTrigger = False

                ' The difference is worked out by parsing the cassette total label back into
                ' hundredths. For example, 150000 with a label of "300.00" leaves 120000, which is
                ' printed as 1,200.00. This depends on the label parsing under the same culture
                ' that formatted it.
                _differenzialeCassetto = _differenzialeCassetto - Convert.ToInt32(CType(_lblTotCassetto.Text, Decimal) * 100)

                Dim Msg As String = ""

                ' The message is built from segments that each end with "§", with empty segments
                ' before and after the amount line.
                Msg += "§"

                Msg += "Importo prelevato " & Format(_differenzialeCassetto / 100, "#,##0.#0") & " €§"

                Msg += "§"

                STAMPA_MATRICE("PRELIEVO CASSETTI", 0, Msg)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' SetVerifyInfo first clears warning codes 3 and 4 on both devices and code 6 on DEVID_RCW100.
    ''' It then raises code 1 for each face value of a denomination request, code 2 for each
    ''' collection-container request and code 5 for each mix-stacker request, counting only requests
    ''' whose val equals FCC_RES_GETST_VERIFY_ON. An error stops the method partway, leaving only
    ''' some warnings applied, and is logged instead of rethrown.
    ''' </summary>
    Private Sub SetVerifyInfo(ByVal objVerify As RequireVerifyInfosType)
        Dim objCashTypeElement As com.glory.fcc.service.CashType
        Dim objDenominationTypeElement As com.glory.fcc.service.DenominationType()
        Dim objRequireVerifCollectElement As com.glory.fcc.service.RequireVerifyCollectionContainerType()
        Dim objRequireVerifyDenominationTypeElement As com.glory.fcc.service.RequireVerifyDenominationType()
        Dim objRequireVerifyMixStackerTypeElement As com.glory.fcc.service.RequireVerifyMixStackerType()

        Dim devid As String
        Dim val As String
        Dim fv As String
        Dim unitNo As String

        Try
            'Cancelliamo Warning precedenti
            SetWarningLabel(3, DEVID_RBW100, "")
            SetWarningLabel(3, DEVID_RCW100, "")

            SetWarningLabel(4, DEVID_RBW100, "")
            SetWarningLabel(4, DEVID_RCW100, "")

            SetWarningLabel(6, DEVID_RCW100, "")

            objRequireVerifyDenominationTypeElement = objVerify.RequireVerifyDenominationInfos
            'Gestione info cassetti
            If Not IsNothing(objRequireVerifyDenominationTypeElement) Then
                For i As Integer = 0 To objRequireVerifyDenominationTypeElement.GetLength(0) - 1
                    devid = objRequireVerifyDenominationTypeElement(i).devid
                    val = objRequireVerifyDenominationTypeElement(i).val
                    objCashTypeElement = objRequireVerifyDenominationTypeElement(i).Cash
                    ' Requests that are not ON are skipped. A missing Cash is skipped too, but a
                    ' Cash that has no Denomination array throws.
                    If val = FCC_RES_GETST_VERIFY_ON Then
                        If Not IsNothing(objCashTypeElement) Then
                            objDenominationTypeElement = objCashTypeElement.Denomination
                            For z As Integer = 0 To objDenominationTypeElement.GetLength(0) - 1
                                fv = objDenominationTypeElement(z).fv
                                ' Each face value is passed on exactly as received, without
                                ' trimming.
                                SetWarningLabel(1, devid, fv)
                            Next
                        End If

                    End If
                Next
            End If

            objRequireVerifCollectElement = objVerify.RequireVerifyCollectionContainerInfos
            'Gestione info OVF
            If Not IsNothing(objRequireVerifCollectElement) Then
                For i As Integer = 0 To objRequireVerifCollectElement.GetLength(0) - 1
                    devid = objRequireVerifCollectElement(i).devid
                    ' The variable unitNo actually holds the val field, which is compared with the
                    ' same ON constant as the denomination requests.
                    unitNo = objRequireVerifCollectElement(i).val
                    If unitNo = FCC_RES_GETST_VERIFY_ON Then
                        SetWarningLabel(2, devid, "")
                    End If
                Next
            End If

            objRequireVerifyMixStackerTypeElement = objVerify.RequireVerifyMixStackerInfos
            'Gestione info Mix Stacker
            If Not IsNothing(objRequireVerifyMixStackerTypeElement) Then
                For i As Integer = 0 To objRequireVerifyMixStackerTypeElement.GetLength(0) - 1
                    devid = objRequireVerifyMixStackerTypeElement(i).devid
                    unitNo = objRequireVerifyMixStackerTypeElement(i).val
                    If unitNo = FCC_RES_GETST_VERIFY_ON Then
                        SetWarningLabel(5, devid, "")
                    End If
                Next
            End If

        Catch ex As Exception
            ' The log entry holds the exception message and, if there is one, the inner
            ' exception's message.
            TraceApp(TraceEventType.Critical Or TraceEventType.Error Or TraceEventType.Warning Or TraceEventType.Information, LogCategorie.APPLICATION, "SetVerifyInfo - General Error " + ex.Message.ToString + " Inner Exception: " + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
        End Try

    End Sub
#End Region 'INVENTORY

End Class 'MAIN
