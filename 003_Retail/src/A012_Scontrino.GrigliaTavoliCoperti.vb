' Handles clicks on the receipt grid and keeps the restaurant data for covers, tables and stock in
' step with the bill. Grid clicks branch by column to change a row's course, description, reorder
' quantity or price, or, in split mode, to move a row to another bill. Most edits write to the
' database and then call FillConto(_idCA, False) to reload the current bill. The cover,
' table-merge and table-move routines look up state through stored procedures first and then act
' on it. Each database helper opens its own connection and closes it with KillConn in Finally.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.PointOfService
Imports MultiDriver.CKEEPERLib
Imports MultiDriver.CEnotecaLib

Imports System.Data.SQLite
Imports MultiDriver.ExternalDisplaies.BlueBox
Imports MultiDriver.ExternalDisplaies.Winpos

Imports Retail.GestioneDB
Imports Retail.Libreria_SQLite
Imports Retail.Libreria_Stampe
Imports Retail.Libreria_RetailCommon
Imports Retail.Libreria_Impostazioni

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


#Region "GRID"

    ''' <summary>
    ''' Acts on a mouse-up on a grid cell according to the column clicked. In split mode the column
    ''' does not matter, and the click moves the current row to the split bill instead.
    ''' </summary>
    Private Sub _gridDataNEW_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _gridDataNEW.CellMouseUp

        'PREGO NON TOGLIERE IL TRACE PER CAPIRE SE A qualche cliente ca.... di eccezzione!!!!!!!!!
        Try

            If Not _MODESPLIT Then

                If _gridDataNEW.Rows.Count = 0 Then Exit Sub

                If e.RowIndex < 0 Then Exit Sub

                'Estraggo il num riga per le modifiche
                Dim numeroID As Long = _gridDataNEW.Rows(e.RowIndex).Cells("Column10").Value
                ' The description cell starts with a fixed 21-character prefix before the text the
                ' user sees. Its first character is the course number, so edits keep Mid(…,1,21)
                ' and a course change rewrites only character 1.
                Dim descrizioneRiga As String = _gridDataNEW.Rows(e.RowIndex).Cells("Column3").Value
                Dim uscitaPresente As Integer = _gridDataNEW.Rows(e.RowIndex).Cells("U").Value
                ' uscita starts equal to the stored course, so the course-change block at the end
                ' runs only when a click on columns 3–6 picks a different course.
                Dim uscita As Integer = uscitaPresente

                ' Holds the clicked row index while the handler runs. The Finally block sets it
                ' back to 0 on every exit, Exit Sub included.
                _FRSinibition = e.RowIndex

                Select Case e.ColumnIndex
                    ' Column 2 only turns on the course view and reloads the bill. It leaves
                    ' uscita unchanged, so no row is rewritten.
                    Case 2

                        'CAMBIAMENTO U
                        If _VG_SCONTRINO_DisabilitaGestioneUscita Then Exit Sub
                        If Not Guardian._Mod_RISTORANTE Then Exit Sub
                        _viewUscite = True
                        FillConto(_idCA, False)

                    Case 3, 4, 5, 6

                        'CAMBIAMENTO U
                        If _VG_SCONTRINO_DisabilitaGestioneUscita Then Exit Sub
                        If Not Guardian._Mod_RISTORANTE Then Exit Sub
                        ' Columns 3 to 6 map to courses 1 to 4, so a click in column 5 gives
                        ' uscita 3. Exit Select then leads to the course-change block below.
                        uscita = e.ColumnIndex - 2
                        Exit Select


                    Case 7 'DESCRIZIONE

                        If Not _VG_SCONTRINO_ImpostaDescrizioneDaGriglia Then Exit Sub

                        ' The user edits only the text after the prefix. An empty answer cancels;
                        ' otherwise the prefix is put back in front before saving.
                        Dim newDesc As String = RichiestaDescrizioneArticolo(Mid(descrizioneRiga, 22))
                        If newDesc = "" Then Exit Sub

                        WriteNewDescrizione(numeroID, Mid(descrizioneRiga, 1, 21) & newDesc, True)
                        FillConto(_idCA, False)

                    Case 9 'QUANTITA'

                        If Not _VG_SCONTRINO_ImpostaRiordinoDaGriglia Then Exit Sub

                        Dim codiceArt As String = _gridDataNEW.Rows(e.RowIndex).Cells("Column1").Value
                        Dim messaggio As String = "Riordinare " & Mid(descrizioneRiga, 22) & " in numero di..."
                        ' The keypad's answer and cancel flag are read from these fields after
                        ' ShowDialog returns, so they are reset first to avoid reusing an earlier
                        ' entry.
                        _bufferTastierino = 0
                        _bufferAnnulloTastierino = False
                        _tastNum = New V006_CommonKeypad(Me.ParentForm, messaggio, 1, False, False, False, 0, True)
                        _tastNum.ShowDialog()
                        _tastNum = Nothing
                        If _bufferAnnulloTastierino Then Exit Sub
                        ' A quantity of zero or less is treated like a cancel.
                        If _bufferTastierino <= 0 Then Exit Sub

                        Dim vecchiaQuantita As Decimal = 0
                        Dim codArti As String = ""
                        Dim descrScontr As String = ""
                        Dim IDRigaMax As Long = -1
                        ' Reads the row's article code, receipt description and row id, which the
                        ' order print needs.
                        GetQuantitaComanda_byRiga(numeroID, vecchiaQuantita, codArti, descrScontr, IDRigaMax)

                        ' The reorder first prints an order message for the entered quantity, then
                        ' posts the stock movement for that quantity, then reloads the bill.
                        STAMPA_MSG_ORDINAZIONE(GetDescrizioneVisualizzata(descrScontr, False), codArti, _bufferTastierino, IDRigaMax, Operatore._nome)

                        'aggiorno la giacenza 14-01-2018 DA RISTORANTE

                        'Scarico giacenza articolo (DA RISTORANTE)
                        AggiornaGiacenzaArticolo(codiceArt, _bufferTastierino, numeroID)

                        FillConto(_idCA, False)
                        ' After a reload the row marker goes back to 0 and the selection returns
                        ' to the first row.
                        _FRSinibition = 0

                        FirstRowSelected()

                    Case 11 'modifica prezzo

                        If Not _modalitaProgrammazione Then 'Modalità vendita

                            ' A price edit needs both a positive grid-price setting and the
                            ' operator's price-change permission; And evaluates both. Without them
                            ' the click falls through to the restaurant course-view reset.
                            If _VG_SCONTRINO_ImpostaPrezzoDaGriglia > 0 And Operatore._permessi.VENDITA_MODIFICA_PREZZO Then

                                Dim vecchioPrezzo As Decimal = _gridDataNEW.Rows(e.RowIndex).Cells("Column6").Value
                                Dim nuovoPrezzo As Decimal = vecchioPrezzo

                                Dim messaggio As String = "Impostare il prezzo per l'articolo " & Mid(descrizioneRiga, 22)
                                _bufferTastierino = 0
                                _bufferAnnulloTastierino = False
                                _tastNum = New V006_CommonKeypad(Me.ParentForm, messaggio, vecchioPrezzo, False, True, False, 2, True) '0.00
                                _tastNum.ShowDialog()
                                _tastNum = Nothing
                                ' A cancel or a value of 0 or less skips the assignment, so
                                ' nuovoPrezzo stays equal to the old price and nothing is written.
                                ' For example, an old price of 3.50 with 0 entered leaves the row
                                ' unchanged.
                                If _bufferAnnulloTastierino Then GoTo NESSUN_AGGIORNAMENTO_UNITARIO
                                If _bufferTastierino <= 0 Then GoTo NESSUN_AGGIORNAMENTO_UNITARIO

                                nuovoPrezzo = _bufferTastierino

NESSUN_AGGIORNAMENTO_UNITARIO:

                                If nuovoPrezzo <> vecchioPrezzo Then

                                    'aggiorno il prezzo
                                    WriteNewPrezzo(numeroID, nuovoPrezzo)
                                    FillConto(_idCA, False)
                                    _FRSinibition = 0
                                    FirstRowSelected()
                                End If

                            Else

                                'mod ristorante
                                If Not Guardian._Mod_RISTORANTE Then Exit Sub
                                If _viewUscite Then
                                    _viewUscite = False
                                    FillConto(_idCA, False)
                                End If

                            End If


                        Else 'Modalità programmazione (modifica Rapida)


                            ' Programming mode runs the same checks, but the new price is also
                            ' written to the price list selected in _codListinoOpzionato, not only
                            ' to the cart row.
                            If _VG_SCONTRINO_ImpostaPrezzoDaGriglia > 0 And Operatore._permessi.VENDITA_MODIFICA_PREZZO Then

                                Dim vecchioPrezzo As Decimal = _gridDataNEW.Rows(e.RowIndex).Cells("Column6").Value
                                Dim nuovoPrezzo As Decimal = vecchioPrezzo

                                Dim messaggio As String = "Modificare il prezzo di vendita per l'articolo " & Mid(descrizioneRiga, 22)
                                _bufferTastierino = 0
                                _bufferAnnulloTastierino = False
                                _tastNum = New V006_CommonKeypad(Me.ParentForm, messaggio, vecchioPrezzo, False, True, False, 2, True) '0.00
                                _tastNum.ShowDialog()
                                _tastNum = Nothing
                                If _bufferAnnulloTastierino Then GoTo NESSUN_AGGIORNAMENTO_PRODOTTO
                                If _bufferTastierino <= 0 Then GoTo NESSUN_AGGIORNAMENTO_PRODOTTO

                                nuovoPrezzo = _bufferTastierino

NESSUN_AGGIORNAMENTO_PRODOTTO:

                                If nuovoPrezzo <> vecchioPrezzo Then

                                    'aggiorno il prezzo di vendita
                                    Dim codiceArt As String = _gridDataNEW.Rows(e.RowIndex).Cells("Column1").Value
                                    Dim inizpfin As Integer = 0
                                    ' inizpfin depends on the article code and the setting. A code
                                    ' starting with "1A" gets 6 when the setting is above 1 and 4
                                    ' when it is 1; any other code gets 5. For example, setting 2
                                    ' with code "1A…" gives 6.
                                    If Mid(codiceArt, 1, 2) = "1A" Then
                                        Select Case _VG_SCONTRINO_ImpostaPrezzoDaGriglia
                                            Case Is > 1 : inizpfin = 6
                                            Case Else : inizpfin = 4
                                        End Select
                                    Else
                                        inizpfin = 5
                                    End If
                                    ' The price list is updated first, for the range from
                                    ' codiceArt to codiceArt, and then the cart row receives the
                                    ' same price.
                                    ModificaPrezziListino(inizpfin, False, "", "", "", codiceArt, codiceArt, _codListinoOpzionato, 0, nuovoPrezzo, 0)

                                    'aggiorno il prezzo del carrello
                                    WriteNewPrezzo(numeroID, nuovoPrezzo)
                                    FillConto(_idCA, False)
                                    _FRSinibition = 0
                                    FirstRowSelected()
                                End If

                            Else

                                'mod ristorante
                                If Not Guardian._Mod_RISTORANTE Then Exit Sub
                                If _viewUscite Then
                                    _viewUscite = False
                                    FillConto(_idCA, False)
                                End If

                            End If

                        End If

                    ' Any other column only hides the course view if it was shown.
                    Case Else

                        'mod ristorante
                        If Not Guardian._Mod_RISTORANTE Then Exit Sub
                        If _viewUscite Then
                            _viewUscite = False
                            FillConto(_idCA, False)
                        End If

                End Select


                ' uscita differs from uscitaPresente only after a click on columns 3–6 that picked
                ' a different course.
                If uscita > 0 Then

                    If uscita <> uscitaPresente Then 'CAMBIO USCITA!

                        Dim vecchiaQuantita As Decimal = 0
                        Dim codArti As String = ""
                        Dim descrScontr As String = ""
                        Dim IDRigaMax As Long = -1
                        GetQuantitaComanda_byRiga(numeroID, vecchiaQuantita, codArti, descrScontr, IDRigaMax)
                        ' A course-change message is printed only when the row still has a
                        ' positive quantity. The course is rewritten either way.
                        If vecchiaQuantita > 0 Then
                            STAMPA_MSG_USCITA_CAMBIATA(GetDescrizioneVisualizzata(descrScontr, False), codArti, vecchiaQuantita, IDRigaMax, CStr(uscitaPresente), CStr(uscita), Operatore._nome)
                        End If

                        ' For example, with stored course 1 a click in column 4 gives uscita 2.
                        ' The description "1…" becomes "2…", and 2 is remembered as the last
                        ' course set on the bill.
                        descrizioneRiga = uscita & Mid(descrizioneRiga, 2)
                        ULTIMA_USCITA_IMPOSTATA_SU_CONTO = uscita
                        WriteNewDescrizione(numeroID, descrizioneRiga, True)

                        FillConto(_idCA, False)
                        FirstRowSelected()

                        ' After the reload the article is shown again on the customer display.
                        VisualizzaArticoloSuDisplay()

                    End If

                End If

            Else


                If _gridDataNEW.Rows.Count = 0 Then Exit Sub
                ' Split mode uses the grid's current row rather than e.RowIndex. It reads IDRIGA
                ' at the same position in _tbScontrino, so grid rows and table rows must be in the
                ' same order.
                Dim curRow As Integer = _gridDataNEW.CurrentRow.Index
                If curRow < 0 Then Exit Sub

                'Prendere id della riga del primo conto
                Dim idRigaContoSource As Long

                Dim aDr As DataRowCollection = _tbScontrino.Rows
                idRigaContoSource = aDr(curRow).Item("IDRIGA")

                ' Moves the row to bill _IDCONTOSPLIT and reloads this bill. It then raises
                ' RILEGGICONTOSPLIT so a listener can reload the other bill.
                WriteNewIDCONTO(idRigaContoSource, _IDCONTOSPLIT)

                FillConto(_idCA, False)
                RaiseEvent RILEGGICONTOSPLIT()


            End If

        Catch ex As Exception

            ' Any error is shown to the user and not passed on.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally

            _FRSinibition = 0

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Writes a stock movement for a sale line. A blank article code writes nothing.
    ''' </summary>
    ''' <summary>
    ''' Module a stock movement comes from (@tipooperazione of SP_REV_GIACENZE_PRODOTTI_STORICO_INSERT): the sale.
    ''' </summary>
    Private Enum RETAILModuloDiProvenienza
        IDMODULO_A005_VENDITA = 5
    End Enum

    ''' <summary>
    ''' Posts the movement through SP_REV_GIACENZE_PRODOTTI_STORICO_INSERT. Errors are shown but not
    ''' thrown, so the grid handler still reloads the bill after a failed stock update.
    ''' </summary>
    Private Sub AggiornaGiacenzaArticolo(ByVal codiceProdotto As String, ByVal variazione As Decimal, ByVal idRigaContiscontrino As Long)

        If codiceProdotto.Trim = "" Then Exit Sub

        Dim cn As New SqlConnection

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            'Modifiche 
            Dim prmSP(10) As SqlParameter
            prmSP(0) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3) 'LEN ITALIANO
            prmSP(1) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            prmSP(2) = GestioneDB.GetPar__IN("@codprodotto", codiceProdotto, SqlDbType.NChar, 16)
            ' @confezione is true only for codes starting with "1O".
            prmSP(3) = GestioneDB.GetPar__IN("@confezione", (Mid(codiceProdotto, 1, 2) = "1O"), SqlDbType.Bit)
            ' variazione is passed as received. The grid handler passes the positive reorder
            ' quantity.
            prmSP(4) = GestioneDB.GetPar__IN("@variazione", variazione, SqlDbType.Float) 'ATTENZIONE AL SEGNO
            prmSP(5) = GestioneDB.GetPar__IN("@variazionesfuso", 0, SqlDbType.Float)
            prmSP(6) = GestioneDB.GetPar__IN("@tipooperazione", RETAILModuloDiProvenienza.IDMODULO_A005_VENDITA, SqlDbType.Int)
            prmSP(7) = GestioneDB.GetPar__IN("@dataoperazione", Now, SqlDbType.SmallDateTime)
            prmSP(8) = GestioneDB.GetPar__IN("@isralretor", 0, SqlDbType.Bit)
            prmSP(9) = GestioneDB.GetPar__IN("@rettifica", 0, SqlDbType.Bit)
            ' Links the stock movement to the receipt row it came from.
            prmSP(10) = GestioneDB.GetPar__IN("@idRigaContiscontrino", idRigaContiscontrino, SqlDbType.BigInt)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_REV_GIACENZE_PRODOTTI_STORICO_INSERT", prmSP, 0)
            '@tipooperazione IntepreteModificaGiacenzaProdotto

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))

        Finally

            KillConn(cn)

        End Try

    End Sub


    ''' <summary>
    ''' Returns how many times the cover article occurs on the current bill at this workstation. The
    ''' result is set to 0 first, so 0 comes back when the lookup throws.
    ''' </summary>
    Public Function REMOTE_GetNumeroCoperti() As Integer

        REMOTE_GetNumeroCoperti = 0

        Try

            Dim IDRigaMax As Long = -1
            GetOccorrenzeArticolo(_VG_GESTIONE_COPERTI_CodiceArticolo, _idCA, AppParameters.Postazione, REMOTE_GetNumeroCoperti, IDRigaMax)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Function


    ''' <summary>
    ''' Brings the cover line on the current bill to numeroCopertiTOSET. If the counts already
    ''' match, nothing happens. With no cover row present, one is added; with an existing row, its
    ''' quantity is set, or the row is deleted for a target of 0. A negative target matches no
    ''' branch and changes nothing.
    ''' </summary>
    Public Sub SincronizzaCopertiScontrino(ByVal numeroCopertiTOSET As Integer)

        Try

            Dim codArt As String = _VG_GESTIONE_COPERTI_CodiceArticolo
            Dim numCoperti As Integer = 0
            Dim IDRigaMax As Long = -1
            GetOccorrenzeArticolo(codArt, _idCA, AppParameters.Postazione, numCoperti, IDRigaMax)
            'NUMERO DI COPERTI CORRISPONDENTE
            If numCoperti = numeroCopertiTOSET Then Exit Sub

            'numero di coperti diversa

            'NESSUN COPERTO INSERITO A SFERA > INSERISCO!
            If numCoperti = 0 And numeroCopertiTOSET > 0 Then

                'DON'T FILL! (SO IT WORKS)
                _txtCodArticolo.Text = " " & codArt
                ' Adds the cover article by putting its code in the article box and simulating
                ' Enter. The lookup is then repeated to get the new row's id.
                _txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(Chr(13)))
                GetOccorrenzeArticolo(codArt, _idCA, AppParameters.Postazione, numCoperti, IDRigaMax)

                'aumento la quantità
                If numeroCopertiTOSET > 1 Then
                    ' For example, with no cover present and a target of 4, the simulated Enter
                    ' adds one row and its quantity is then set to 4. A target of 1 leaves the
                    ' added row as it is.
                    WriteNewQuantita(IDRigaMax, numeroCopertiTOSET)
                    FillConto(_idCA, False)
                End If

            ElseIf numCoperti > 0 And numeroCopertiTOSET > 0 Then

                ' When a cover row exists and the count differs, the quantity is set on row
                ' IDRigaMax.
                WriteNewQuantita(IDRigaMax, numeroCopertiTOSET)
                FillConto(_idCA, False)

            ElseIf numCoperti > 0 And numeroCopertiTOSET = 0 Then

                ' A target of 0 removes the fidelity data, deletes the cover row and reloads the
                ' bill. It then restarts the subtotal display timer by disabling and re-enabling
                ' it.
                rimuoviFidelity()
                DelRecordInScontrino(IDRigaMax)
                FillConto(_idCA, False)
                _timerSubtotaleDisplay.Enabled = False
                _timerSubtotaleDisplay.Enabled = True

            End If


        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub


    ''' <summary>
    ''' Gets the article's occurrence count on the bill at the workstation, plus a row id, from
    ''' SP_CONTISCONTRINO_GET_OCCORRENZE_ARTICOLO. Both values come back through the ByRef
    ''' arguments.
    ''' </summary>
    Private Sub GetOccorrenzeArticolo(ByVal codiceArticolo As String, ByVal idConto As Long, ByVal codicePostazione As String, ByRef numeroCopertiAttuali As Integer, ByRef IDRigaMax As Long)

        Dim cn As New SqlConnection

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim prmSP(4) As SqlParameter
            prmSP(0) = GestioneDB.GetPar__IN("@codiceArticolo", codiceArticolo, SqlDbType.NChar, 16)
            prmSP(1) = GestioneDB.GetPar__IN("@idconto", idConto, SqlDbType.BigInt)
            prmSP(2) = GestioneDB.GetPar__IN("@codPostazione", codicePostazione, SqlDbType.NChar, 10)
            prmSP(3) = GestioneDB.GetPar_OUT("@IDRiga", 0, SqlDbType.BigInt)
            prmSP(4) = GestioneDB.GetPar_OUT("@occorrenze", 0, SqlDbType.Int)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_CONTISCONTRINO_GET_OCCORRENZE_ARTICOLO", prmSP)
            ' Both outputs are copied only after the call succeeds. An error is passed on to the
            ' caller, so it never goes on with the old values.
            IDRigaMax = prmSP(3).Value
            numeroCopertiAttuali = prmSP(4).Value

        Catch ex As Exception

            Throw

        Finally

            KillConn(cn)

        End Try

    End Sub

    ''' <summary>
    ''' Concludes the booking for the bill through SP_MAP_STATO_TAVOLI_CONCLUDI_PRENOTAZIONE. Errors
    ''' are shown but not thrown.
    ''' </summary>
    Public Sub Concludi_Prenotazione(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroConto As Long)

        Dim cn As New SqlConnection

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim prmSP(2) As SqlParameter
            prmSP(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            prmSP(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            prmSP(2) = GestioneDB.GetPar__IN("@IDCONTO", numeroConto, SqlDbType.BigInt)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_CONCLUDI_PRENOTAZIONE", prmSP)

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))

        Finally

            KillConn(cn)

        End Try

    End Sub

    ''' <summary>
    ''' Merges the source bill's table into the destination table. The same id on both sides does
    ''' nothing.
    ''' </summary>
    Private Sub UnisciTavolo_REMOTA(ByVal IDContoSorg As Long, ByVal IDContoDest As Long)

        Try

            'Valutare se è la stessa postazione altrimenti
            If IDContoSorg = IDContoDest Then Exit Sub

            'Prendo stato del tavolo sorgente
            Dim numeroTavoloSorg As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice, AppParameters.Azienda, IDContoSorg)
            Dim statoOCCUPATO_SORG As Integer = 0
            Dim statoPRENOTATO_SORG As Integer = 0

            Dim numeroTavoloDest As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice, AppParameters.Azienda, IDContoDest)
            Dim statoOCCUPATO_DEST As Integer = 0
            Dim statoPRENOTATO_DEST As Integer = 0

            '0 OCCUATO //  2 PRENOTATO
            Dim newTableDT As DataTable = Get_DT_StatoPulsantiTouchTODAY(AppParameters.Radice, AppParameters.Azienda)
            Dim i As Integer
            ' Scans today's table states: column 0 is the table number, column 4 the reservation
            ' state and column 5 the occupation state. A table that is not found keeps 0 for both.
            ' Because of ElseIf, when both names match, only the source values are set.
            For i = 0 To newTableDT.Rows.Count - 1
                If newTableDT.Rows(i)(0) = numeroTavoloSorg Then
                    statoOCCUPATO_SORG = newTableDT.Rows(i)(5)
                    statoPRENOTATO_SORG = newTableDT.Rows(i)(4)
                ElseIf newTableDT.Rows(i)(0) = numeroTavoloDest Then
                    statoOCCUPATO_DEST = newTableDT.Rows(i)(5)
                    statoPRENOTATO_DEST = newTableDT.Rows(i)(4)
                End If
            Next


            ' Occupation states 0, 1, 4 and 5 share one path and 2 and 3 another. Any other state
            ' does nothing.
            Select Case statoOCCUPATO_SORG

                Case 1, 5, 0, 4

                    ' The merge goes ahead only when the destination is not free.
                    ' Check_Tavolo_Libero returns False on error, so an error here lets the merge
                    ' continue.
                    If Check_Tavolo_Libero(AppParameters.Radice, AppParameters.Azienda, numeroTavoloDest) Then Exit Sub

                    ' Tables already merged into the source are read before the source is cleared,
                    ' so each can be pointed at the destination afterwards.
                    Dim DT_Occ As DataTable = GetDTContiUnitiSorgente(AppParameters.Radice, AppParameters.Azienda, numeroTavoloSorg)
                    CaricaDatiContoAttivo(IDContoSorg)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto(False)
                    Elimina_Occupazione(numeroTavoloSorg)

                    'Inserire conto unito unione tavoli 
                    MemorizzaUnioneTavoli(AppParameters.Radice, AppParameters.Azienda, numeroTavoloSorg, IDContoDest, numeroTavoloDest)

                    'Bisogna vedere se esiste un eventuale unione di contiuniti
                    If DT_Occ.Rows.Count > 0 Then
                        For Each dr As DataRow In DT_Occ.Rows
                            MemorizzaUnioneTavoli(AppParameters.Radice, AppParameters.Azienda, dr("NUMEROTAVOLO_SORG"), IDContoDest, numeroTavoloDest)
                        Next
                    End If

                    ' The destination's seats become its own reserved count (0 +
                    ' statoPRENOTATO_DEST).
                    SettaPostiOccupazione(numeroTavoloDest, 0 + statoPRENOTATO_DEST)

                Case 2, 3
                    'Inserisco semplicemente il conto come prenotazione doppia
                    If Check_Tavolo_Libero(AppParameters.Radice, AppParameters.Azienda, numeroTavoloDest) Then Exit Sub

                    ' In states 2 and 3 the rows are moved first. If the transfer throws, the
                    ' error goes to Catch and the source is left untouched.
                    RETRANSFERALLROWS(IDContoSorg, IDContoDest)
                    Dim DT_Occ As DataTable = GetDTContiUnitiSorgente(AppParameters.Radice, AppParameters.Azienda, numeroTavoloSorg)
                    CaricaDatiContoAttivo(IDContoSorg)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto(False)
                    Elimina_Occupazione(numeroTavoloSorg)

                    'Inserire conto unito unione tavoli 
                    MemorizzaUnioneTavoli(AppParameters.Radice, AppParameters.Azienda, numeroTavoloSorg, IDContoDest, numeroTavoloDest)

                    'Bisogna vedere se esiste un eventuale unione di contiuniti
                    If DT_Occ.Rows.Count > 0 Then
                        For Each dr As DataRow In DT_Occ.Rows
                            MemorizzaUnioneTavoli(AppParameters.Radice, AppParameters.Azienda, dr("NUMEROTAVOLO_SORG"), IDContoDest, numeroTavoloDest)
                        Next
                    End If

                    ' Here the seats are the sum of both reserved counts. For example, source 2
                    ' and destination 3 give 5.
                    SettaPostiOccupazione(numeroTavoloDest, statoPRENOTATO_SORG + statoPRENOTATO_DEST)

            End Select

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Moves the source table's bill or occupation to the destination table, chosen by the source
    ''' occupation state. The same id on both sides does nothing.
    ''' </summary>
    Private Sub SpostaTavolo_REMOTA(ByVal IDContoSorg As Long, ByVal IDContoDest As Long)

        Try

            'Valutare se è la stessa postazione altrimenti
            If IDContoSorg = IDContoDest Then Exit Sub

            'Prendo stato del tavolo sorgente
            Dim numeroTavoloSorg As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice, AppParameters.Azienda, IDContoSorg)
            Dim statoOCCUPATO_SORG As Integer = 0
            Dim statoPRENOTATO_SORG As Integer = 0

            Dim numeroTavoloDest As String = Get_NumeroNomeTavoloByConto(AppParameters.Radice, AppParameters.Azienda, IDContoDest)
            Dim statoOCCUPATO_DEST As Integer = 0
            Dim statoPRENOTATO_DEST As Integer = 0

            '0 OCCUATO //  2 PRENOTATO
            Dim newTableDT As DataTable = Get_DT_StatoPulsantiTouchTODAY(AppParameters.Radice, AppParameters.Azienda)
            Dim i As Integer
            For i = 0 To newTableDT.Rows.Count - 1
                If newTableDT.Rows(i)(0) = numeroTavoloSorg Then
                    statoOCCUPATO_SORG = newTableDT.Rows(i)(5)
                    statoPRENOTATO_SORG = newTableDT.Rows(i)(4)
                ElseIf newTableDT.Rows(i)(0) = numeroTavoloDest Then
                    statoOCCUPATO_DEST = newTableDT.Rows(i)(5)
                    statoPRENOTATO_DEST = newTableDT.Rows(i)(4)
                End If
            Next

            Select Case statoOCCUPATO_SORG

                ' States 0 and 4 do nothing.
                Case 0, 4


                Case 1, 5
                    'Sono in stato misto
                    Sposta_Prenotazione_OccupazioneTODAY(numeroTavoloSorg, numeroTavoloDest, False)

                Case 2, 3



                    ' This is the opposite check from the merge: the destination must be free. An
                    ' error returns False, so nothing is moved.
                    If Not Check_Tavolo_Libero(AppParameters.Radice, AppParameters.Azienda, numeroTavoloDest) Then Exit Sub

                    ' The destination bill is cleared first, the rows are moved into it, then the
                    ' source bill is cleared, and finally the occupation is moved with True. If
                    ' RETRANSFERALLROWS throws, the destination is already cleared but the source
                    ' bill and occupation are left as they were.
                    CaricaDatiContoAttivo(IDContoDest)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto(False)
                    RETRANSFERALLROWS(IDContoSorg, IDContoDest)
                    CaricaDatiContoAttivo(IDContoSorg)
                    SetClienteGenerico(False, False)
                    CTRLREMOTO_CancellaConto(False)
                    Sposta_Prenotazione_OccupazioneTODAY(numeroTavoloSorg, numeroTavoloDest, True)

            End Select

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try


    End Sub

    Private Function Check_Tavolo_Libero(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroTavolo As String) As Boolean

        Check_Tavolo_Libero = False

        Dim cn As New SqlConnection

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim prmSP(3) As SqlParameter
            prmSP(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            prmSP(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            prmSP(2) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            prmSP(3) = GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_STATO_TAVOLI_CHECK_TAVOLO_LIBERO", prmSP)
            If prmSP(3).Value Then Check_Tavolo_Libero = True

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))

        Finally

            KillConn(cn)

        End Try

    End Function

    ''' <summary>
    ''' Moves every row from bill IDConto to IDContoNew and passes this workstation's code. Errors
    ''' are rethrown, so the caller skips the steps after it.
    ''' </summary>
    Private Sub RETRANSFERALLROWS(ByVal IDConto As Long, ByVal IDContoNew As Long)

        Dim cn As New SqlConnection

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim prmSP(2) As SqlParameter
            prmSP(0) = GestioneDB.GetPar__IN("@IDConto", IDConto, SqlDbType.BigInt)
            prmSP(1) = GestioneDB.GetPar__IN("@IDContoNew", IDContoNew, SqlDbType.BigInt)
            prmSP(2) = GestioneDB.GetPar__IN("@codPostazioneCALL", AppParameters.Postazione, SqlDbType.NChar, 10)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_IDCONTO_RIGA_ALL", prmSP)

        Catch ex As Exception

            Throw

        Finally

            KillConn(cn)

        End Try

    End Sub

End Class
