' Builds a cash inventory receipt from an InventoryResponseType and sends it to the configured
' printer. STAMPA_INVENTARIO collects text rows in a string array and then passes the whole array
' to StampanteSistema as a single print job. The receipt has a timestamped header, a
' dispensable-content section read from inv.Cash, a drawer section read from inv.CashUnits, and a
' grand total that adds the euro subtotals of both sections. Amounts are kept as integer cents and
' are divided by 100 only when formatted. The response is also stored in the class field
' _BUFFER_LastInventary before the sections are parsed.
Imports Retail.com.glory.fcc.service
Imports Retail.Libreria_Impostazioni
Imports System.IO.Ports
Imports System.Math

Partial Public Class B060_DispositivoGloryCashEVO
    Inherits Form

    ' NUMERI RIFERITI ALLE CTGY DEI LORO CASSETTI
    ' NUMERI USATI MA NON IMPORTANTI PER LE API
    ' COSTANTI

    Private Sub STAMPA_INVENTARIO(inv As InventoryResponseType)
        ' The whole method, print call included, runs inside one Try. A failure anywhere (a
        ' non-numeric fv or Piece given to CInt, a Nothing array, an Integer overflow in a cents
        ' total) skips printing completely and only reports the error. If the failure happens
        ' while the sections are built, _BUFFER_LastInventary has already been assigned.
        Try
            Dim _DenomType() As DenominationType
            Dim _CashType() As CashUnitType
            Dim _CashUnitsType() As CashUnitsType
            ' The array starts as Nothing, so the first AggiungiElementoMatriceStringhe call
            ' creates index 0. Every row below uses the same pair of steps: add a slot, then write
            ' at UBound. This relies on the call appending exactly one element at the end.
            Dim _Elenco_Righe As String()
            _Elenco_Righe = Nothing
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            ' Separator rows are filled to _VG_GLORYCashEVO_PrinterRowMax characters so they span
            ' the configured printer width.
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa("  INVENTARIO DISPOSITIVO AL:", _VG_GLORYCashEVO_PrinterRowMax, True)
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            ' The timestamp comes from the local clock at print time, not from any time in the
            ' inventory response.
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa("  " + Now.ToString("dd/MM/yyyy HH:mm:ss"), _VG_GLORYCashEVO_PrinterRowMax, True)
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)
            ' -------------------------------------------------------------------------------------------------
            _BUFFER_LastInventary = inv
            '__DISP ________________________________________________________________________________________________________ CONTENUTO DISPENSABILE SCATOLONE
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa("  CONTENUTO DISPENSABILE", _VG_GLORYCashEVO_PrinterRowMax, True)
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String(" ", _VG_GLORYCashEVO_PrinterRowMax)
            ' These are the cents subtotals for the dispensable section. E collects RBW100
            ' entries, which the labels call banknote escrow, and C collects RCW100 entries, the
            ' coin tubes.
            Dim _TotContEuro_DispE As Integer = 0
            Dim _TotContEuro_DispC As Integer = 0
            ' Only inv.Cash entries whose type equals FCC_RES_DISPENSABLE_INV are used, and others
            ' are skipped without output. inv.Cash itself is not checked for Nothing, so a missing
            ' array ends in the Catch.
            For _x = 0 To inv.Cash.GetLength(0) - 1
                If inv.Cash(_x).type = FCC_RES_DISPENSABLE_INV Then
                    _DenomType = inv.Cash(_x).Denomination
                    ' An empty Denomination array is skipped. It prints no rows and adds
                    ' nothing to the totals, but the TOTALE row below is still printed.
                    If _DenomType.GetLength(0) > 0 Then
                        For _y = 0 To _DenomType.GetLength(0) - 1
                            ' DISPENSABILE ESCROW (BANCONOTE)
                            If _DenomType(_y).devid = DEVID_RBW100 Then
                                ' fv is a face value in cents held as text and matched after Trim
                                ' against a fixed list. Any other value, or a devid other than
                                ' RBW100 and RCW100, prints nothing and adds nothing to either
                                ' subtotal.
                                Select Case _DenomType(_y).fv.Trim
                                    ' Values from 1 to 200 cents are labelled in round brackets
                                    ' and values of 500 and above in square brackets. Apart from
                                    ' the brackets, both branches build the same row.
                                    Case "1", "2", "5", "10", "20", "50", "100", "200"
                                        Dim _Entita As Object
                                        ' With fv "20", CInt gives 20 and the / operator gives the
                                        ' Double 0.2, which stdFRM formats as the euro label of
                                        ' the row.
                                        _Entita = "(" + stdFRM((CInt(_DenomType(_y).fv.Trim) / 100)) + " €) X "
                                        AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                        ' Row layout is the label padded to 13, the piece count
                                        ' padded to 5, " = ", then the row value padded to 15. For
                                        ' fv "20" and Piece "3" the value is 20 * 3 / 100 = 0.6
                                        ' euro.
                                        _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_y).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_y).fv.Trim) * CInt(_DenomType(_y).Piece) / 100), 15, False)
                                        ' The subtotal stays in cents, so fv "20" with Piece "3"
                                        ' adds 60. Unlike the drawer section, rows with zero
                                        ' pieces are still printed here.
                                        _TotContEuro_DispE += CInt(_DenomType(_y).Piece) * CInt(_DenomType(_y).fv)
                                    Case "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                        Dim _Entita As Object
                                        _Entita = "[" + stdFRM((CInt(_DenomType(_y).fv.Trim) / 100)) + " €] X "
                                        AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                        _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_y).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_y).fv.Trim) * CInt(_DenomType(_y).Piece) / 100), 15, False)
                                        _TotContEuro_DispE += CInt(_DenomType(_y).Piece) * CInt(_DenomType(_y).fv)
                                End Select
                                ' DISPENSABILE RECYCLED TUBE (MONETE)
                            ElseIf _DenomType(_y).devid = DEVID_RCW100 Then
                                ' This branch uses the same list and row format as the RBW100
                                ' branch and differs only in the subtotal it feeds. Coins and
                                ' notes are therefore counted separately but end up in the same
                                ' TOTALE.
                                Select Case _DenomType(_y).fv.Trim
                                    Case "1", "2", "5", "10", "20", "50", "100", "200"
                                        Dim _Entita As Object
                                        _Entita = "(" + stdFRM((CInt(_DenomType(_y).fv.Trim) / 100)) + " €) X "
                                        AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                        _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_y).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_y).fv.Trim) * CInt(_DenomType(_y).Piece) / 100), 15, False)
                                        _TotContEuro_DispC += CInt(_DenomType(_y).Piece) * CInt(_DenomType(_y).fv)
                                    Case "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                        Dim _Entita As Object
                                        _Entita = "[" + stdFRM((CInt(_DenomType(_y).fv.Trim) / 100)) + " €] X "
                                        AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                        _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_y).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_y).fv.Trim) * CInt(_DenomType(_y).Piece) / 100), 15, False)
                                        _TotContEuro_DispC += CInt(_DenomType(_y).Piece) * CInt(_DenomType(_y).fv)
                                End Select
                            End If
                        Next
                    End If
                    ' The blank, TOTALE and separator rows sit inside the loop, so they are
                    ' written once per dispensable entry. The two subtotals are never reset, so
                    ' each TOTALE shows the running sum so far. If there is no dispensable entry,
                    ' the section has no TOTALE row.
                    AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                    _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String(" ", _VG_GLORYCashEVO_PrinterRowMax)
                    AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                    ' Example: E = 1500 and C = 60 give (1500 + 60) / 100 = 15.6, shown after an
                    ' 18-wide TOTALE label.
                    _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa("  TOTALE €   ", 18, True) + " = " + UniformaStringa(stdFRM((_TotContEuro_DispE + _TotContEuro_DispC) / 100), 15, False)
                    AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                ' __INVENTARIO
                    _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)
                End If
            Next
            '__DISP
            '__DISP ________________________________________________________________________________________________________ CONTENUTO DISPENSABILE DEPOSITI
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            ' This heading and the blank row are printed even when inv.CashUnits is Nothing. Only
            ' the drawer rows and their TOTALE depend on it.
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa("  CONTENUTO CASSETTI", _VG_GLORYCashEVO_PrinterRowMax, True)
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String(" ", _VG_GLORYCashEVO_PrinterRowMax)
            ' These hold piece counts and cents per drawer group: M for RBW100 category units, OM
            ' for the RCW100 overflow unit, and XM for the RCW100 mixed unit. The cents totals
            ' feed both TOTALE and GRANTOTALE.
            Dim _TotContPezzi_DispM As Integer = 0
            Dim _TotContPezzi_DispOM As Integer = 0
            Dim _TotContPezzi_DispXM As Integer = 0
            Dim _TotContEuro_DispM As Integer = 0
            Dim _TotContEuro_DispOM As Integer = 0
            Dim _TotContEuro_DispXM As Integer = 0
            _CashUnitsType = inv.CashUnits
            If Not IsNothing(_CashUnitsType) Then
                For _x = 0 To _CashUnitsType.GetLength(0) - 1
                    _CashType = _CashUnitsType(_x).CashUnit
                    ' Each CashUnits entry is handled according to its devid, and entries from any
                    ' other device add nothing.
                    If _CashUnitsType(_x).devid = DEVID_RBW100 Then
                        For _y = 0 To _CashType.GetLength(0) - 1
                            ' unitno is converted with CInt before being compared with the unit
                            ' constants. Only the listed category units of RBW100 contribute, and
                            ' any other unit number is ignored.
                            Select Case CInt(_CashType(_y).unitno)
                                Case UNITNO_RBW_CTGY1, UNITNO_RBW_CTGY2, UNITNO_RBW_CTGY3, UNITNO_RBW_CTGY4A, UNITNO_RBW_CTGY4B
                                    _DenomType = _CashType(_y).Denomination
                                    ' Each denomination of a matching unit yields at most one row.
                                    For _z = 0 To _DenomType.GetLength(0) - 1
                                        Select Case _DenomType(_z).fv.Trim
                                            Case "1", "2", "5", "10", "20", "50", "100", "200"
                                                If CInt(_DenomType(_z).Piece) > 0 Then ' Don't display zero values
                                                    Dim _Entita As Object
                                                    _Entita = "(" + stdFRM((CInt(_DenomType(_z).fv.Trim) / 100)) + " €) X "
                                                    AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                                    _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_z).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_z).fv.Trim) * CInt(_DenomType(_z).Piece) / 100), 15, False)
                                                End If
                                            Case "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                                If CInt(_DenomType(_z).Piece) > 0 Then ' Don't display zero values
                                                    Dim _Entita As Object
                                                    _Entita = "[" + stdFRM((CInt(_DenomType(_z).fv.Trim) / 100)) + " €] X "
                                                    AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                                    _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_z).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_z).fv.Trim) * CInt(_DenomType(_z).Piece) / 100), 15, False)
                                                End If
                                        End Select
                                        ' These two sums sit outside the Select. A denomination
                                        ' whose fv is in neither list is therefore not printed but
                                        ' still counts toward the drawer totals, which is the
                                        ' reverse of the dispensable section.
                                        _TotContPezzi_DispM += _DenomType(_z).Piece
                                        ' Here Piece * fv is multiplied first and converted by
                                        ' CInt afterwards, while the overflow branch converts each
                                        ' operand separately. For whole-number values both give
                                        ' the same cents; for example, Piece 4 and fv 5000 add
                                        ' 20000.
                                        _TotContEuro_DispM += CInt(_DenomType(_z).Piece * _DenomType(_z).fv)
                                    Next
                            End Select
                        Next
                    ElseIf _CashUnitsType(_x).devid = DEVID_RCW100 Then
                        ' ATTENZIONE PER EVITARE BotnToBOT devo stampare gli overflow sempre e per primi.
                        For _y = 0 To _CashType.GetLength(0) - 1
                            ' This first pass picks only the overflow unit, so its rows are
                            ' written before anything else from RCW100.
                            Select Case CInt(_CashType(_y).unitno)
                                Case UNITNO_RCW_OVF
                                    _DenomType = _CashType(_y).Denomination
                                    If Not IsNothing(_DenomType) Then ' Not IsNothing() condition to prevent program crash
                                        For _z = 0 To _DenomType.GetLength(0) - 1
                                            Select Case _DenomType(_z).fv.Trim
                                                Case "1", "2", "5", "10", "20", "50", "100", "200"
                                                    If CInt(_DenomType(_z).Piece) > 0 Then ' Don't display zero values
                                                        Dim _Entita As Object
                                                        _Entita = "(" + stdFRM((CInt(_DenomType(_z).fv.Trim) / 100)) + " €) X "
                                                        AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                                        _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_z).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_z).fv.Trim) * CInt(_DenomType(_z).Piece) / 100), 15, False)
                                                    End If
                                                Case "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                                    If CInt(_DenomType(_z).Piece) > 0 Then ' Don't display zero values
                                                        Dim _Entita As Object
                                                        _Entita = "[" + stdFRM((CInt(_DenomType(_z).fv.Trim) / 100)) + " €] X "
                                                        AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                                                        _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa(_Entita, 13, False) + UniformaStringa(_DenomType(_z).Piece, 5, True) + " = " + UniformaStringa(stdFRM(CInt(_DenomType(_z).fv.Trim) * CInt(_DenomType(_z).Piece) / 100), 15, False)
                                                    End If
                                            End Select
                                            ' As in the RBW100 branch, the overflow totals include
                                            ' denominations that were not printed because they had
                                            ' zero pieces or an unlisted fv.
                                            _TotContPezzi_DispOM += _DenomType(_z).Piece
                                            _TotContEuro_DispOM += CInt(_DenomType(_z).Piece) * CInt(_DenomType(_z).fv)
                                        Next
                                    End If
                            End Select
                        Next
                        ' A second pass over the same units handles the mixed unit. Its content
                        ' only adds to the XM totals and never produces rows of its own, so it
                        ' appears only inside TOTALE and GRANTOTALE.
                        For _y = 0 To _CashType.GetLength(0) - 1
                            Select Case CInt(_CashType(_y).unitno)
                                Case UNITNO_RCW_MIX
                                    _DenomType = _CashType(_y).Denomination
                                    If Not IsNothing(_DenomType) Then ' Not IsNothing() condition to prevent program crash
                                        For _z = 0 To _DenomType.GetLength(0) - 1
                                            _TotContPezzi_DispXM += _DenomType(_z).Piece
                                            _TotContEuro_DispXM += CInt(_DenomType(_z).Piece) * CInt(_DenomType(_z).fv)
                                        Next
                                    End If
                            End Select
                        Next
                    End If
                Next
                ' The blank, TOTALE and separator rows are written once, after all CashUnits
                ' entries, and only when CashUnits is not Nothing.
                AggiungiElementoMatriceStringhe(_Elenco_Righe)        ' __INVENTARIO
                _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String(" ", _VG_GLORYCashEVO_PrinterRowMax)
                AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
                ' Example: M = 20000, OM = 300 and XM = 150 give 20450 / 100 = 204.5 euro.
                _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa("  TOTALE €   ", 18, True) + " = " + UniformaStringa(stdFRM((_TotContEuro_DispM + _TotContEuro_DispOM + _TotContEuro_DispXM) / 100), 15, False)
                AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
                _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)
            End If
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String(" ", _VG_GLORYCashEVO_PrinterRowMax)
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            ' GRANTOTALE adds the five cents subtotals. When CashUnits is Nothing, the three
            ' drawer totals stay 0, so GRANTOTALE equals the dispensable total alone.
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = UniformaStringa("  GRANTOTALE €   ", 18, True) + " = " + UniformaStringa(stdFRM((_TotContEuro_DispM + _TotContEuro_DispOM + _TotContEuro_DispXM + _TotContEuro_DispE + _TotContEuro_DispC) / 100), 15, False)
            AggiungiElementoMatriceStringhe(_Elenco_Righe)                                                                      ' __INVENTARIO
            _Elenco_Righe(UBound(_Elenco_Righe, 1)) = New String("-", _VG_GLORYCashEVO_PrinterRowMax)
            ' ********* SEZIONE DI STAMPA ********* ***************************************************************** INIZIO
            Using _ST As New StampanteSistema(_VG_GLORYCashEVO_PrinterName, _VG_GLORYCashEVO_PrinterFontName, _VG_GLORYCashEVO_PrinterFontSize, _VG_GLORYCashEVO_PrinterFontStyle, _Elenco_Righe)
                _ST.Stampa()
            End Using
            ' ********* SEZIONE DI STAMPA ********* ************************************************************************* FINE
        Catch ex As Exception
            ' Errors are formatted by TraceErr with the class error settings and shown through
            ' Msg.Err. The exception is not rethrown, so the caller of this Sub sees no failure.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
