' Tests for the order and document sub-screens that drive the running program and check what it
' sent to the database. Each test first stages an answer for every stored procedure it expects
' (AvviaServer, or the AvviaOrdini and AvviaScarico layers over it), then runs the program. A step
' callback walks the main window's route, and a second callback acts on each form it receives. The
' assertions then read back the recorded calls (Chiamate, Valore, TransazioneDi), the messages
' shown and the report parameters collected. Answers can be replaced mid-run with ScriviRisposte.
' Module flags switched on by some tests are shared with later tests, so Dispose resets them.
Imports System.Reflection
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Jobs 15/16, the sub-screens of orders and documents, each opened from its opener as the user
''' does (the main window's route, A190's or A135's buttons) in the program run behind the licence
''' check, against stubs/SqlServerStandIn on a data folder of the test's own.
''' </summary>
Public Class OrdiniTests
    Inherits Banco

    ''' <summary>
    ''' Clears the two module flags that some tests set (BAR for meal-voucher invoicing,
    ''' MULTIAZIENDA for the multi-company screens). Without this a flag left on would change how
    ''' the next test's program behaves. The base Dispose runs last, so the flags are off before the
    ''' base tears down.
    ''' </summary>
    Public Overrides Sub Dispose()
        Guardian._Mod_BAR = False
        Guardian._Mod_MULTIAZIENDA = False
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Job 15, return to the supplier (A207, X04 then H06): the supplier chosen opens a new return
    ''' document, the barcode scanned adds its product, shown in the grid; 'Registra' with a number
    ''' already used is refused, with a free one it prints the return's DDT for the supplier and
    ''' registers the document with its number, supplier and notes.
    ''' </summary>
    <Fact>
    Public Sub ResoFornitore_BarcodeERegistrazione()
        ' Each pair is a procedure name and its staged answer. The next id 4 becomes both the new
        ' return's @NUMDOC and the NumeroDocumento report parameter. The new document's code RES…4
        ' comes back through @CODDOCOUT and is then expected as @CODDOC on the product insert and
        ' on the registration. The first answer for SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE is
        ' false, so the first 'Registra' is refused.
        AvviaServer("SP_SELECT_NEXT_ID_FOR_RESI_A_FORNITORE", "{""output"":{""@nextId"":4}}",
                    "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""F001"",""BEVANDE SRL""],[""F002"",""PANIFICIO""]]}]}",
                    "SP_RESI_FORNITORE_INSERT_NEW_DOC", "{""output"":{""@MSG"":"""",""@CODDOCOUT"":""RES0000000000004""}}",
                    "SP_RESI_FORNITORE_INSERT_PRODOTTO", "{""output"":{""@MSG"":"""",""@IDRIGA"":31}}",
                    "SP_RESI_FORNITORE_SELECT_RIGHE", RigheReso,
                    "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", "{""output"":{""@esito"":false}}",
                    "SP_SELECT_FULL_FORNITORE_FROM_CODICE", "{""results"":[{""columns"":[" & String.Join(",", "DENOMINAZIONE VIA CODICECOMUNE TELEFONO CODICEPAGAMENTO FAX NUMEROCELLULARE INDIRIZZOMAIL CODICEFISCALE PIVA NOMEBREVE COGNOME NOME IBAN IBANDESC WEB".Split(" "c).Select(Function(c) """" & c & """")) &
                        "],""rows"":[[""PANIFICIO SRL"",""VIA ROMA 1"",""F205"","""","""","""","""","""","""",""01234567890"","""","""","""","""","""",""""]]}]}",
                    "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                    "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MI""}}",
                    "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""""}}",
                    "SP_NEWRESIFORNITORE_CALCOLO_TOTALI", "{""results"":[{""columns"":[""DENOMINAZIONE"",""IMPONIBILE:decimal(18,9)"",""IVA:decimal(18,9)""],""rows"":[[""22%"",0.30,0.07]]}]," &
                        """output"":{""@totaleImponibile"":0.30,""@totaleIva"":0.07,""@totaleMerce"":0.30,""@totaleVariazione"":0}}",
                    "SP_RESI_FORNITORE_REGISTRA_DOCUMENTO", "{""output"":{""@MSG"":""""}}")
        ' rapporti collects the report parameters as "name=value" text. aperta records whether the
        ' supplier list dropped down after the arrow click. riaperta counts the document inserts
        ' after the list is reopened.
        Dim rapporti As New List(Of String), riga As String = Nothing, aperta As Boolean, riaperta As Integer
        ' The step callback branches on its counter. Case 1 walks the route and case 2 works on
        ' the open screen; the callback answers True for any other value and False once the steps
        ' are done.
        Programma(Function(principale, n)
                      Select Case n
                          Case 1
                              Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H06")
                          Case 2
                              Dim a207 As A207_ResoFornitore = Schermo(Of A207_ResoFornitore)()
                              ' The click lands 8 pixels from the box's right edge, on its arrow,
                              ' the way a user opens the list.
                              Evento(a207._cmbFornitore, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, a207._cmbFornitore.Width - 8, 8, 0))
                              aperta = a207._cmbFornitore.DroppedDown
                              ' Index 2 is the entry the assertions find as F002. The two
                              ' suppliers therefore sit after one leading entry in the list.
                              a207._cmbFornitore.SelectedIndex = 2
                              a207._cmbFornitore.DroppedDown = False
                              ' A second arrow click on the already chosen supplier. riaperta must
                              ' still be 1 afterwards, so reopening must not insert a second
                              ' return document.
                              Evento(a207._cmbFornitore, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, a207._cmbFornitore.Width - 8, 8, 0))
                              riaperta = Chiamate("SP_RESI_FORNITORE_INSERT_NEW_DOC").Length
                              a207._txt_barcode.Text = "8001234567890"
                              ' Enter in the barcode box sends the product insert with @ISEAN true
                              ' and the typed EAN. The grid is then refilled from RigheReso, which
                              ' gives ACQUA 1L as row 0.
                              Evento(a207._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                              riga = CStr(a207._dgv_Prodotti.Rows(0).Cells("DENOMINAZIONE").Value)
                              a207._txtNote.Text = "MERCE SCADUTA"
                              ' This first press meets the false answer and the "already present"
                              ' message. ScriviRisposte then switches that answer to true, so the
                              ' second press goes on to the date question, the DDT report and the
                              ' registration.
                              a207._bnRegistra.PerformClick()
                              ScriviRisposte("SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", "{""output"":{""@esito"":true}}")
                              a207._bnRegistra.PerformClick()
                              Return False
                      End Select
                      Return True
                  End Function, rapporti:=rapporti)
        ' a click on the supplier box's arrow opens its list, which the click filled
        Assert.True(aperta)
        ' reopening the list of the chosen supplier inserts no other document
        Assert.Equal(1, riaperta)
        ' The order is fixed. First the creation message, then the refusal from the first
        ' 'Registra', then the confirmation asked by the second 'Registra'.
        Assert.Equal({"Documento di Reso generato ed aperto con successo.", "Numero Documento Reso a Fornitore già Presente.",
                      "Registrare il Documento di Reso con la Data e Ora Visualizzate?"}, _messaggi.ToArray())
        ' Single() also checks that exactly one return document was inserted over the whole run.
        Dim documento As String = Chiamate("SP_RESI_FORNITORE_INSERT_NEW_DOC").Single()
        Assert.Equal("""F002""", Valore(documento, "@CODFORNITORE"))
        Assert.Equal("4", Valore(documento, "@NUMDOC"))
        Assert.Equal("ACQUA 1L", riga)
        Dim prodotto As String = Chiamate("SP_RESI_FORNITORE_INSERT_PRODOTTO").Single()
        Assert.Equal("""RES0000000000004""", Valore(prodotto, "@CODDOC"))
        Assert.Equal("true", Valore(prodotto, "@ISEAN"))
        Assert.Equal("""8001234567890""", Valore(prodotto, "@EAN"))
        Assert.Contains("IntestatarioR1=PANIFICIO SRL", rapporti)
        Assert.Contains("NumeroDocumento=4", rapporti)
        ' 0.30 taxable plus 0.07 VAT gives 0.37. The report shows it with a comma and four
        ' decimals, as 0,3700.
        Assert.Contains("TotaleDocumento=0,3700", rapporti)
        ' Only the second 'Registra' may register, so a single call is expected. It must carry the
        ' number, the supplier and the notes typed before the first press.
        Dim registrato As String = Chiamate("SP_RESI_FORNITORE_REGISTRA_DOCUMENTO").Single()
        Assert.Equal("""RES0000000000004""", Valore(registrato, "@CODDOC"))
        Assert.Equal("4", Valore(registrato, "@NUMDOC"))
        Assert.Equal("""F002""", Valore(registrato, "@CODFORNITORE"))
        Assert.Equal("""MERCE SCADUTA""", Valore(registrato, "@NOTE"))
    End Sub

    ''' <summary>A207's rows of the return document 4 of PANIFICIO (F002), open: 1 PZ of ACQUA 1L (row 31) at 0.30.</summary>
    Private Const RigheReso As String = "{""results"":[{""columns"":[""CODPRODFORNITORE"",""DENOMINAZIONE"",""QTA:decimal(18,9)"",""UDMR"",""PRZ_ACQ:decimal(18,9)"",""IVA"",""IMPONIBILE:decimal(18,9)""," &
        """GIACENZA:decimal(18,9)"",""NOTE"",""ELIMINATO_LOGICO:bit"",""CODPRODOTTO"",""IDRIGA:bigint"",""MODIFICATO:bit""],""rows"":[[""B77"",""ACQUA 1L"",1,""PZ"",0.30,""22"",0.30,12,"""",false,""A001"",31,true]]}]," &
        """output"":{""@TOTALEDOCUMENTO"":0.37,""@NUM"":4,""@FORNITORE"":""PANIFICIO"",""@DATA"":""2024-06-01 10:00:00"",""@NOTE"":"""",""@CODFORNITORE"":""F002"",""@STATOSTORICO"":false,""@CAUSALE"":"""",""@DENCAUSALE"":""""}}"

    ''' <summary>
    ''' Job 15, return to the supplier (A207): in the open return picked from the history, with no
    ''' search box used yet, the row's quantity changed in the grid and confirmed with Enter shows
    ''' the saved quantity and amount, and the order picked as the row's reference is saved, with
    ''' no error shown.
    ''' </summary>
    <Fact>
    Public Sub ResoFornitore_RigaDelloStoricoModificata()
        ' The history lists return 4 of PANIFICIO and its rows come from RigheReso (1 PZ at 0.30).
        ' The order list offers order 12 of 03/05/2024. The update's answer gives 0.90 taxable and
        ' 1.10 for the document.
        AvviaServer("SP_SELECT_NEXT_ID_FOR_RESI_A_FORNITORE", "{""output"":{""@nextId"":5}}",
                    "SP_RESI_FORNITORE_SELECT_STORICO", Tabella("TIPO|NUM|DATA|FORNITORE|CODDOC", """RESO"",4,""01/06/2024"",""PANIFICIO"",""RES0000000000004"""),
                    "SP_RESI_FORNITORE_SELECT_RIGHE", RigheReso,
                    "SP_RESI_FORNITORE_SELECT_LISTA_ORDINE", Tabella("NUMORDINE|DATA|PRZ_ACQ:decimal(18,9)|FORNITORE|CODORDINE", """12"",""03/05/2024"",0.28,""PANIFICIO"",""ORD0000000000012"""),
                    "SP_RESI_FORNITORE_UPDATE_PRODOTTO", "{""output"":{""@MSG"":"""",""@IMPONIBILE"":0.90,""@TOTALEDOC"":1.10}}")
        Dim qta As Object = Nothing, imponibile As Object = Nothing
        ' Walks the route DOCUMENTI, H06 to A207 and runs each given action on it. It returns the
        ' messages shown during the run.
        Dim messaggi As String() = ProgrammaSulPercorso(Of A207_ResoFornitore)(A010_Principale.StatiPanDin.DOCUMENTI, "H06", {
            Sub(a207)
                ' The arrow click opens the history list. Index 1 then picks return 4, and closing
                ' the drop-down lets the return load before its grid is edited.
                Evento(a207._cmbStorico, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, a207._cmbStorico.Width - 8, 8, 0))
                a207._cmbStorico.SelectedIndex = 1
                a207._cmbStorico.DroppedDown = False
                ' Puts the quantity cell of the only row into edit mode.
                a207._dgv_Prodotti.CurrentCell = a207._dgv_Prodotti("QTA", 0)
                a207._dgv_Prodotti.BeginEdit(True)
                a207._dgv_Prodotti.EditingControl.Text = "3"
                ' Enter reaches the editing control through PreviewKeyDown, as a key press would,
                ' before EndEdit commits the cell. The first update call then carries @QTA 3.
                Evento(a207._dgv_Prodotti.EditingControl, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Enter))
                a207._dgv_Prodotti.EndEdit()
                ' Both values are read after the edit. 3 × 0.30 = 0.90, which matches the update's
                ' @IMPONIBILE that the grid shows.
                qta = a207._dgv_Prodotti("QTA", 0).Value
                imponibile = a207._dgv_Prodotti("IMPONIBILE", 0).Value
                ' A click on the row's NOTE cell followed by a click on order 12 in the reference
                ' grid. These produce the second update call, whose @NOTE holds the order
                ' reference.
                ClicCella(a207._dgv_Prodotti, 0, a207._dgv_Prodotti.Columns("NOTE").Index)
                ClicCella(a207._dgv_RifOrdine, 0, 0)
            End Sub})
        ' The year question is the only message; any error shown during the edit would add a
        ' second one.
        Assert.Equal({"Visualizzare solo gli ordini dell'anno 2024 ?" & vbCrLf & "Tale settaggio sarà valido solo per questo documento."}, messaggi)
        Dim aggiornamenti As String() = Chiamate("SP_RESI_FORNITORE_UPDATE_PRODOTTO")
        ' Decimal parameters are recorded with nine decimals, following the decimal(18,9) type, so
        ' 3 becomes 3.000000000.
        Assert.Equal("3.000000000", Valore(aggiornamenti(0), "@QTA"))
        Assert.Equal(3D, CDec(qta))
        Assert.Equal(0.9D, CDec(imponibile))
        ' The note is built from NUMORDINE 12 and the order's DATA, with the spacing kept exactly
        ' as asserted.
        Assert.Equal("""Riferimento Ordine N°  12   del 03/05/2024""", Valore(aggiornamenti(1), "@NOTE"))
    End Sub

    ''' <summary>
    ''' Job 16, meal-voucher invoicing (A132, X04 then H05, BAR module): the issuer picked in the
    ''' search (Z010) lists its vouchers; a row clicked opens A133, where 1 voucher excluded leaves
    ''' 3 to invoice, saved on the receipt's vouchers. 'Registra' with an extra discount and no
    ''' discount type is refused; without it, the invoice is previewed for the issuer and stored
    ''' with its number, then each voucher row to invoice under the new invoice's code.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneBuoniPasto_EmittenteBuoniEFattura()
        ' One receipt SCO…9 of issuer EM01 holds 4 vouchers of 7.00, all 4 to invoice and none
        ' excluded.
        Dim buoni As String = "{""results"":[{""columns"":[""CODSCONTRINO"",""CODEMITTENTE"",""TAGLIO:float"",""QTAINIZIALE:float"",""QTADAFATTURARE:float"",""QTAESCLUSI:float""]," &
                              """rows"":[[""SCO0000000000009"",""EM01"",7.0,4.0,4.0,0.0]]}]}"
        ' The totals answer fits 3 vouchers. 3 × 7.00 = 21.00, split as 19.09 taxable plus 1.91
        ' VAT at 10%. The invoice's number comes from next id 8, and its code FAT…21 from progid
        ' 21.
        AvviaServer("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                    "SP_SELECT_EMITTENTIBUONIPASTO", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE"",""NOMEBREVE""],""rows"":[[""EM01"",""EDENRED"",""EDENRED""]]}]}",
                    "SP_SELECT_FULL_EMITTENTE_FROM_CODICE", "{""results"":[{""columns"":[" & String.Join(",", ("DENOMINAZIONE COGNOME NOME NOMEBREVE NUMEROCELLULARE CODICEFISCALE FAX INDIRIZZOMAIL CODICECOMUNE PIVA TELEFONO " &
                        "CODICEPAGAMENTO VIA IBAN IBANDESC WEB SCONTO MAGGIORAZIONE ALIQSCONTO ALIQMAGGIORAZIONE").Split(" "c).Select(Function(c) """" & c & """")) &
                        "],""rows"":[[""EDENRED ITALIA SRL"","""","""",""EDENRED"","""","""","""","""",""F205"",""01014660417"","""","""",""VIA GALLARATE"","""","""","""",""0"",""0"",""0"",""0""]]}]}",
                    "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                    "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MI""}}",
                    "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""""}}",
                    "SP_SELECT_BUONIPASTO_FOR_FATTURAZIONE_BYCODEMETTITORE", buoni,
                    "SP_CALCOLO_TOTALI_FOR_FATTURAZIONE_BUONIPASTO", "{""output"":{""@imponibileDieci"":19.09,""@ivaDieci"":1.91,""@totaleMerce"":21.0,""@varSuTotale"":0,""@totScontato"":21.0,""@totScorporato"":19.09}}",
                    "SP_UPDATE_SCONTRINI_BUONIPASTO", "{""rowsAffected"":1}",
                    "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                    "SP_SELECT_PROGID_FATTURE_EMESSE", "{""output"":{""@progid"":21}}",
                    "SP_INSERT_FATTURE_EMESSE", "{""output"":{""@code"":""FAT0000000000021""},""rowsAffected"":1}",
                    "SP_INSERT_SCONTRINI_BUONIPASTO_FATTUREEMESSE", "{""rowsAffected"":1}")
        ' The BAR module must be on for this path. Dispose switches it off again.
        Guardian._Mod_BAR = True
        ' rapporto keeps each report parameter the viewer receives, by name, so the recipient and
        ' the number can be checked after the run.
        Dim rapporto As New Dictionary(Of String, Object)
        Programma(Function(principale, n)
                      Select Case n
                          Case 1
                              Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H05")
                          Case 2
                              Dim a132 As A132_FatturazioneBuoniPasto = Schermo(Of A132_FatturazioneBuoniPasto)()
                              ' The issuer search opens Z010, which the form callback handles by
                              ' picking EM01. The query then lists that issuer's vouchers.
                              a132._bnRicEmettitore.PerformClick()
                              a132._bnQuery.PerformClick()
                              ' The mouse-down lands 2 pixels inside the first cell, so the hit
                              ' test falls on row 0. This opens A133 for that receipt.
                              Dim cella As Drawing.Rectangle = a132._gridBuoni.GetCellBounds(0, 0)
                              Evento(a132._gridBuoni, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0))
                              ' An extra discount of 5 with no discount type chosen must be
                              ' refused. Resetting it to 0 lets the second 'Registra' go through.
                              a132._txt_scAggiuntivo.Text = "5"
                              a132._bnRegistra.PerformClick()
                              a132._txt_scAggiuntivo.Text = "0"
                              a132._bnRegistra.PerformClick()
                              Return False
                      End Select
                      Return True
                  End Function,
                  Sub(f)
                      If TypeOf f Is Z010_RicercaGeneralizzata Then
                          Dim z010 As Z010_RicercaGeneralizzata = CType(f, Z010_RicercaGeneralizzata)
                          ' The query fills the search grid. The click inside its first cell then
                          ' picks EM01, the only issuer offered.
                          z010._bnQuery.PerformClick()
                          Dim cella As Drawing.Rectangle = z010._gridData.GetCellBounds(0, 0)
                          Evento(z010._gridData, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0))
                      ElseIf TypeOf f Is A133_FatturazioneBuoniPastoDati Then
                          Dim a133 As A133_FatturazioneBuoniPastoDati = CType(f, A133_FatturazioneBuoniPastoDati)
                          ' One excluded voucher is typed. The KeyUp lets the screen react as a
                          ' typed key would before confirming, and the update then carries 1.0
                          ' excluded and 4 − 1 = 3.0 to invoice.
                          a133._txtBuoniEsclusi.Text = "1"
                          Evento(a133._txtBuoniEsclusi, "OnKeyUp", New KeyEventArgs(Keys.D1))
                          a133._bnConferma.PerformClick()
                      ElseIf TypeOf f Is ReportViewer Then
                          ' The report source is reached late-bound through CObj. Its
                          ' ParameterValues are enumerated as key/value pairs and copied into
                          ' rapporto.
                          For Each p In CObj(CType(f, ReportViewer).crptViewer.ReportSource).ParameterValues
                              rapporto(p.Key) = p.Value
                          Next
                          ' The viewer is closed once its parameters are read.
                          f.Close()
                      End If
                  End Sub)
        ' The refusal of the typeless discount comes first. It is followed by the localized
        ' message fetched by its code.
        Assert.Equal({"Selezionare il tipo di sconto Aggiuntivo.", Localizzazione._DG("00280508")}, _messaggi.ToArray())
        Dim esclusi As String = Chiamate("SP_UPDATE_SCONTRINI_BUONIPASTO").Single()
        Assert.Equal("""SCO0000000000009""", Valore(esclusi, "@codscontrino"))
        Assert.Equal("1.0", Valore(esclusi, "@esclusi"))
        Assert.Equal("3.0", Valore(esclusi, "@dafatturare"))
        Assert.Equal("EDENRED ITALIA SRL", rapporto("DestinatarioR1"))
        ' The invoice's shown number 8 is the next id, not the progid 21, which only appears in
        ' the invoice code.
        Assert.Equal("8", rapporto("NumeroFattura"))
        Dim fattura As String = Chiamate("SP_INSERT_FATTURE_EMESSE").Single()
        Assert.Equal("8", Valore(fattura, "@numero"))
        Assert.Equal("""E01""", Valore(fattura, "@codEsercente"))
        Dim buono As String = Chiamate("SP_INSERT_SCONTRINI_BUONIPASTO_FATTUREEMESSE").Single()
        Assert.Equal("""FAT0000000000021""", Valore(buono, "@codefattura"))
        Assert.Equal("""EM01""", Valore(buono, "@codeemittente"))
        Assert.Equal("""SCO0000000000009""", Valore(buono, "@codescontrino"))
        ' invoice and voucher rows in one transaction, which is committed
        Dim transazione As String = TransazioneDi(fattura)
        Assert.Contains(transazione & ",", buono)
        Assert.Contains(Chiamate("commit"), Function(c) c.Contains(transazione & "}"))
    End Sub

    ''' <summary>
    ''' Job 16, meal-voucher invoicing (A132): when the invoice's insert stores no row, no voucher
    ''' is stored under an invoice code and the invoice's transaction is rolled back.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneBuoniPasto_FatturaNonInserita_NessunBuonoFatturato()
        ' Same issuer and receipt as above but with nothing excluded: 4 × 7.00 = 28.00 = 25.45 +
        ' 2.55. The invoice insert reports 0 rows affected and gives no code back.
        AvviaServer("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                    "SP_SELECT_EMITTENTIBUONIPASTO", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE"",""NOMEBREVE""],""rows"":[[""EM01"",""EDENRED"",""EDENRED""]]}]}",
                    "SP_SELECT_FULL_EMITTENTE_FROM_CODICE", "{""results"":[{""columns"":[" & String.Join(",", ("DENOMINAZIONE COGNOME NOME NOMEBREVE NUMEROCELLULARE CODICEFISCALE FAX INDIRIZZOMAIL CODICECOMUNE PIVA TELEFONO " &
                        "CODICEPAGAMENTO VIA IBAN IBANDESC WEB SCONTO MAGGIORAZIONE ALIQSCONTO ALIQMAGGIORAZIONE").Split(" "c).Select(Function(c) """" & c & """")) &
                        "],""rows"":[[""EDENRED ITALIA SRL"","""","""",""EDENRED"","""","""","""","""",""F205"",""01014660417"","""","""",""VIA GALLARATE"","""","""","""",""0"",""0"",""0"",""0""]]}]}",
                    "SP_SELECT_BUONIPASTO_FOR_FATTURAZIONE_BYCODEMETTITORE", "{""results"":[{""columns"":[""CODSCONTRINO"",""CODEMITTENTE"",""TAGLIO:float"",""QTAINIZIALE:float"",""QTADAFATTURARE:float"",""QTAESCLUSI:float""]," &
                        """rows"":[[""SCO0000000000009"",""EM01"",7.0,4.0,4.0,0.0]]}]}",
                    "SP_CALCOLO_TOTALI_FOR_FATTURAZIONE_BUONIPASTO", "{""output"":{""@imponibileDieci"":25.45,""@ivaDieci"":2.55,""@totaleMerce"":28.0,""@varSuTotale"":0,""@totScontato"":28.0,""@totScorporato"":25.45}}",
                    "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                    "SP_SELECT_PROGID_FATTURE_EMESSE", "{""output"":{""@progid"":21}}",
                    "SP_INSERT_FATTURE_EMESSE", "{""rowsAffected"":0}",
                    "SP_INSERT_SCONTRINI_BUONIPASTO_FATTUREEMESSE", "{""rowsAffected"":1}")
        Guardian._Mod_BAR = True
        Programma(Function(principale, n)
                      Select Case n
                          Case 1
                              Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H05")
                          Case 2
                              Dim a132 As A132_FatturazioneBuoniPasto = Schermo(Of A132_FatturazioneBuoniPasto)()
                              a132._bnRicEmettitore.PerformClick()
                              a132._bnQuery.PerformClick()
                              ' 'Registra' is pressed straight after the query, with no row opened
                              ' and no discount typed.
                              a132._bnRegistra.PerformClick()
                              Return False
                      End Select
                      Return True
                  End Function,
                  Sub(f)
                      If TypeOf f Is Z010_RicercaGeneralizzata Then
                          Dim z010 As Z010_RicercaGeneralizzata = CType(f, Z010_RicercaGeneralizzata)
                          z010._bnQuery.PerformClick()
                          Dim cella As Drawing.Rectangle = z010._gridData.GetCellBounds(0, 0)
                          Evento(z010._gridData, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0))
                      ElseIf TypeOf f Is ReportViewer Then
                          ' Any viewer that opens is closed so the run can go on.
                          f.Close()
                      End If
                  End Sub)
        ' Single() checks that the invoice insert was attempted exactly once.
        Dim fattura As String = Chiamate("SP_INSERT_FATTURE_EMESSE").Single()
        Dim transazione As String = TransazioneDi(fattura)
        ' No voucher row may follow an invoice insert that stored nothing.
        Assert.Empty(Chiamate("SP_INSERT_SCONTRINI_BUONIPASTO_FATTUREEMESSE"))
        ' The invoice's transaction must appear among the rollbacks and must not appear among the
        ' commits.
        Assert.Contains(Chiamate("rollback"), Function(c) c.Contains(transazione & "}"))
        Assert.DoesNotContain(Chiamate("commit"), Function(c) c.Contains(transazione & "}"))
    End Sub

    ''' <summary>
    ''' Job 15, a credit note for goods a branch returned (A187_MultiAz_NoteCredito, X04 then H09):
    ''' the return picked from its list shows its rows; the quantity reloaded typed in the second
    ''' row is saved for that row's id.
    ''' </summary>
    <Fact>
    Public Sub NotaCreditoMultiazienda_QuantitaSalvataPerLaRiga()
        ' The multi-company flag is needed for the H09 route. Dispose switches it off.
        Guardian._Mod_MULTIAZIENDA = True
        Installa()
        ' One returned document RES…4 of CLI001. Its two rows are PANE 1KG (IDRIGA 42) and LATTE
        ' 1L (IDRIGA 43), each with nothing reloaded yet.
        AvviaServer("SP_MULTIAZ_CHECK_RESI_FOR_PERIFERICO", Tabella("CODRESO|CODCLIENTE|NUMRESO:int|DATACREAZIONE|DENOMINAZIONE", """RES0000000000004"",""CLI001"",4,""10/12/2026"",""FILIALE NORD"""),
                    "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("FILIALE NORD SRL"),
                    "SP_MULTIAZ_SELECT_RESI_FOR_PERIFERICO", Tabella("CODICE|DENOMINAZIONE|CODUNITA|QTARESA:decimal(18,9)|QTARICARICATA:decimal(18,9)|QTARIMANENTE:decimal(18,9)|" &
                        "TOTQTARICARICATA:decimal(18,9)|PRZACQ:decimal(18,9)|IVA|NOTE|GIACENZA|UPDATED:bit|IDRIGA:bigint",
                        """A001"",""PANE 1KG"",""PZ"",5,0,5,0,1.5,""4"","""",""10"",false,42", """A002"",""LATTE 1L"",""PZ"",3,0,3,0,0.9,""4"","""",""8"",false,43"),
                    "SP_MULTIAZ_UPDATE_RESI_RICEVUTI_DA_CENTRALE", "{""output"":{""@esito"":true}}", "SP_SELECT_NEXT_ID_FOR_NOTE_DI_CREDITO", "{""output"":{""@nextId"":3}}")
        Dim righe As String = Nothing
        Dim messaggi As String() = ProgrammaSulPercorso(Of A187_MultiAz_NoteCredito)(A010_Principale.StatiPanDin.DOCUMENTI, "H09", {
            Sub(nota)
                ' Raising DropDown fills the list of returns, so index 0 exists when it is picked.
                ' Picking it loads the return's two rows into the grid.
                Evento(nota._cmb_ListaResi, "OnDropDown", EventArgs.Empty)
                nota._cmb_ListaResi.SelectedIndex = 0
                righe = String.Join(",", From r As DataGridViewRow In nota._dgv_lista.Rows Select CStr(r.Cells("DENOMINAZIONE").Value))
                ' Row 1 is LATTE 1L, so the saved row must be IDRIGA 43 and not 42.
                nota._dgv_lista.CurrentCell = nota._dgv_lista("QTARICARICATA", 1)
                nota._dgv_lista.BeginEdit(True)
                nota._dgv_lista.EditingControl.Text = "2"
                ' EndEdit commits the typed 2, which the update must carry as @qtainRicarico.
                nota._dgv_lista.EndEdit()
            End Sub}, impostazioni:={"//NewFormMultiAzOrdiniInterni", "True"})
        Assert.Empty(messaggi)
        Assert.Equal("PANE 1KG,LATTE 1L", righe)
        Dim modifica As String = Chiamate("SP_MULTIAZ_UPDATE_RESI_RICEVUTI_DA_CENTRALE").Single()
        Assert.Equal("43", Valore(modifica, "@idriga"))
        ' Val always reads '.' as the decimal point whatever the culture. It therefore turns the
        ' recorded text into 2 before the comparison.
        Assert.Equal(2D, CDec(Val(Valore(modifica, "@qtainRicarico"))))
    End Sub

    ''' <summary>The answers A190 needs for a supplier's new order (as SweepdocTests' orders test gives them), with those given.</summary>
    Private Sub AvviaOrdini(ParamArray altre As String())
        ' Base answers for A190: two suppliers (F002 PANIFICIO in row 1), the supplier's settings,
        ' order type 1, and an empty order. The new order's insert always answers ORD…12 with
        ' number 12. The caller's pairs are appended after these.
        AvviaServer({"SP_NEW_ORDINI_SELECT_FORNITORI", "{""results"":[{""columns"":[""CODFORNITORE"",""DENOMINAZIONE""],""rows"":[[""F001"",""BEVANDE SRL""],[""F002"",""PANIFICIO""]]}]}",
                     "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", "{""output"":{""@categoria"":"""",""@percorsoLogista"":"""",""@Fornitore"":"""",""@Articolo"":"""",""@statoInvioNewProdotti"":""0""}}",
                     "SP_NEW_ORDINI_SELECT_IMPO_VARIE_FOR_FORNITORE", "{""output"":{""@decimalacq"":2,""@decimalqta"":0,""@percorsoPDF"":"""",""@ggvendita"":30,""@tipoGgVendita"":false,""@gestioneFocusRicerca"":false," &
                         """@tastoFocus"":0,""@rigaMultipla"":0,""@aumentoPerc"":0,""@onlyNumbers"":false,""@calcoloPrezzi"":0,""@calcoloPrezziPerc"":0,""@abilitaMultiFornitori"":false," &
                         """@rigaMultiplaGestioneQTA"":0,""@disabilitaRicInsNewProdotti"":false,""@selezionaConfByEanSingolo"":false,""@Ordinamento"":0,""@OrdinamentoCrescente"":true}}",
                     "SP_NEW_ORDINI_SELECT_TIPO_ORDINE", "{""results"":[{""columns"":[""ID:tinyint"",""TIPO""],""rows"":[[1,""ORDINE""]]}],""output"":{""@default"":1}}",
                     "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE", "{""output"":{""@totaleOrdine"":0,""@totaleRighe"":0,""@totaleKG"":0,""@totaleOrdineVendita"":0,""@infoDoc"":""""}}",
                     "SP_NEW_ORDINI_INSERT_ORDINE", "{""output"":{""@esito"":true,""@codeordine"":""ORD0000000000012"",""@numeroOrdine"":12}}",
                     "SP_MULTIAZ_READ_SETTINGS", "{""output"":{""@esito"":false}}",
                     "SP_NEW_ORDINI_CHECK_BUGS", "{""output"":{""@esito"":false}}"}.Concat(altre).ToArray())
    End Sub

    ''' <summary>
    ''' Job 15, an order's import/export (A199, from A190's IMPORT/EXPORT button, shown for a
    ''' supplier set up for it): with no order chosen A190 asks for one first; on the new order the
    ''' supplier's text export writes the order's lines, one a line, to the folder of its settings.
    ''' </summary>
    <Fact>
    Public Sub ImportExport_OrdineEsportatoInTesto()
        ' The trailing separator is part of the folder path given to the export. The success
        ' message asserted below ends with exactly this text.
        Dim cartella As String = IO.Path.Combine(_dati, "export") & IO.Path.DirectorySeparatorChar
        ' Import/export is enabled for the supplier. The export line carries thirteen fields, and
        ' the supplier's name PANIFICIO is given for the file name.
        AvviaOrdini("SP_NEW_ORDINI_ABILITA_IMPORTEXPORT", "{""output"":{""@esito"":true}}",
                    "SP_NEW_ORDINI_GET_DATI_FOR_EXPORT", "{""results"":[{""columns"":[""TIPOFILE:int"",""PERCORSO"",""NOME"",""WSTGS:bit""],""rows"":[[1,""" & cartella & """,""ORDINE"",false]]}]}",
                    "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EXPORT", "{""results"":[{""columns"":[""CODORDINE"",""NUMEROORDINE"",""AZIENDA"",""DATACREAZIONE"",""DATASPEDIZIONE"",""CODPRODOTTO"",""QTADAEVADERE"",""QTARICHIESTA""," &
                        """CODUNITA"",""UNIVOCO"",""CODCLIENTE"",""CODICE"",""UDM""],""rows"":[[""ORD0000000000012"",""12"",""001"",""15/12/2026"","""",""A001"",""6"",""6"",""PZ"",""U1"","""",""B77"",""PZ""]]}]," &
                        """output"":{""@denFornitore"":""PANIFICIO""}}")
        ' With no Select Case the step callback does all its work on its first call and then
        ' returns False.
        Programma(Function(principale, n)
                      Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H02")
                      Dim a190 As A190_New_Ordini = Schermo(Of A190_New_Ordini)()
                      ' Row 1 is F002. The CellMouseUp raised on column 0 of that row loads the
                      ' supplier as a click would.
                      a190._dgv_fornitori.CurrentCell = a190._dgv_fornitori.Rows(1).Cells("CODFORNITORE")
                      Chiama(a190, "_dgv_griglie_CellMouseUp", a190._dgv_fornitori, New DataGridViewCellMouseEventArgs(0, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                      ' The first press comes before any order exists and must give the "select
                      ' the order first" message. After the new order (number 12) is created, the
                      ' same button opens A199.
                      a190._bn_ImportExport.PerformClick()
                      a190._bn_nuovoOrdine.PerformClick()
                      a190._bn_ImportExport.PerformClick()
                      Return False
                  End Function,
                  Sub(f)
                      Dim a199 As A199_New_Ordini_ImportExport = TryCast(f, A199_New_Ordini_ImportExport)
                      If a199 Is Nothing Then Exit Sub
                      ' Export asks to confirm order 12 and then reports the folder written to.
                      a199._bn_Export.PerformClick()
                      ' Checks the layout: the order list must lie below its label.
                      Assert.True(a199._dgv_Lista.Top >= a199._lblListaOrdini.Bottom, "the list lies under its label")
                  End Sub)
        Assert.Equal({"Selezionare prima l'Ordine nel riquadro a sinistra!", "Esportare L'ordine n° 12 ?", "Ordine Esportato con Successo in: " & cartella}, _messaggi.ToArray())
        Dim file As String = IO.Directory.GetFiles(cartella).Single()
        ' The name is ORDINE, the order number 12, a stamp of eight digits, a dash and six digits,
        ' then the supplier's name, with a .txt extension.
        Assert.Matches("ORDINE_12_\d{8}-\d{6}_PANIFICIO\.txt$", file)
        ' One line holds the thirteen fields in column order, joined by ';', with empty fields
        ' kept and a final '#'.
        Assert.Equal({"ORD0000000000012;12;001;15/12/2026;;A001;6;6;PZ;U1;;B77;PZ;#"}, IO.File.ReadAllLines(file))
        ' The export reads the lines of the supplier chosen in the grid.
        Assert.Equal("""F002""", Valore(Chiamate("SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EXPORT").Single(), "@codFornitore"))
    End Sub

    ''' <summary>
    ''' Job 15, an order's automatic export once sent (A190, for a supplier set up for it): when its
    ''' XML file cannot be written (the folder of its settings is missing), the operator is told the
    ''' order was not exported, and no success is shown.
    ''' </summary>
    <Fact>
    Public Sub ExportAutomatico_FileNonScritto_OrdineNonEsportato()
        ' The "manca" folder is never created. The export's file therefore cannot be written
        ' there.
        Dim cartella As String = IO.Path.Combine(_dati, "manca") & IO.Path.DirectorySeparatorChar
        AvviaOrdini("SP_NEW_ORDINI_GET_DATI_FOR_EXPORT", "{""results"":[{""columns"":[""TIPOFILE:int"",""PERCORSO"",""NOME"",""WSTGS:bit""],""rows"":[[0,""" & cartella & """,""ORDINE"",false]]}]}",
                    "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EXPORT", "{""results"":[{""columns"":[""CODICE"",""QTA"",""UDM""],""rows"":[[""B77"",""6"",""PZ""]]}],""output"":{""@denFornitore"":""PANIFICIO""}}")
        ' exportOrdini is called directly on the new order. No other form needs handling.
        NuovoOrdine(Sub(a190) Chiama(a190, "exportOrdini"), Nothing)
        ' The failure message must be the last one shown, and no message may mention success.
        Assert.Equal("Ordine NON Esportato!", _messaggi.Last())
        Assert.DoesNotContain(_messaggi, Function(m) m.Contains("Successo"))
        ' The export must not create the missing folder.
        Assert.False(IO.Directory.Exists(cartella))
    End Sub

    ''' <summary>
    ''' Job 15, received internal orders (A187, X04 then H04, multi-company module). Its merge
    ''' button opens A188: the company picked lists its orders; one order ticked is refused, two
    ''' ticked are merged after the confirmation (each staged, then merged, in one committed
    ''' transaction). Its lots button (lots setting on) opens A204, which shows the lots expiring in
    ''' its dates and prints the list with the shop's name, from the install's template.
    ''' </summary>
    <Fact>
    Public Sub OrdiniRicevuti_AccorpamentoELottiScadenze()
        ' One company, AZ2, with orders 5 and 6. The merge answers with the last order's data and
        ' no product list. The lots list holds one lot L24 of LATTE expiring 20/12/2026.
        AvviaServer("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"), "SP_SELECT_NEXT_ID_FOR_DDT", "{""output"":{""@nextId"":15}}",
                    "SP_MULTIAZ_ACCORPA_CHECK_AZIENDE_FOR_PERIFERICO", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""AZ2"",""FILIALE NORD""]]}]}",
                    "SP_MULTIAZ_ACCORPA_SELECT_ORDINI_FOR_AZIENDA", "{""results"":[{""columns"":[""NUMEROORDINE:int"",""DATACREAZIONE"",""DATASPEDIZIONE"",""CODORDINE""]," &
                        """rows"":[[5,""01/12/2026"",""02/12/2026"",""ORD0000000000005""],[6,""03/12/2026"",""04/12/2026"",""ORD0000000000006""]]}]}",
                    "SP_MULTIAZ_ACCORPA_ORDINI", "{""results"":[{""columns"":[""CODPRODOTTO""],""rows"":[]}],""output"":{""@LASTCODORDINE"":""ORD0000000000006"",""@LASTNUMEROORDINE"":6," &
                        """@LASTDATACREAZIONE"":""2026-12-03 00:00:00"",""@LASTDATASPEDIZIONE"":""2026-12-04 00:00:00"",""@CLIENTE"":""CL1"",""@AZIENDA"":""FILIALE NORD""}}",
                    "SP_SELECT_LOTTOSCADENZA_LISTA", "{""results"":[{""columns"":[""CODINTERNO"",""DENOMINAZIONE"",""LOTTO"",""SCADENZA:datetime"",""QTA:decimal(18,3)""],""rows"":[[""1A001"",""LATTE"",""L24"",""2026-12-20 00:00:00"",4]]}]}")
        Guardian._Mod_MULTIAZIENDA = True
        ' Each opening of A188 dequeues one set of rows to tick. The first set (row 0 only) must
        ' be refused; the second (rows 0 and 1) is merged. A third opening would find the queue
        ' empty, and Dequeue would throw.
        Dim spunte As New Queue(Of Integer())({New Integer() {0}, New Integer() {0, 1}})
        ' lotti starts at -1, so a count of 0 can be told apart from A204 never opening.
        Dim rapporti As New List(Of String), modelli As New List(Of String), lotti As Integer = -1
        Programma(Function(principale, n)
                      Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H04")
                      Dim a187 As A187_MultiAzOrdiniRicevuti = Schermo(Of A187_MultiAzOrdiniRicevuti)()
                      ' Two presses open A188 twice, once for each tick set in the queue.
                      a187._bn_accorpaOrdini.PerformClick()
                      a187._bn_accorpaOrdini.PerformClick()
                      a187._bn_lottiScadenze.PerformClick()
                      Return False
                  End Function,
                  Sub(f)
                      If TypeOf f Is A188_MultiAzAccorpaOrdiniRicevuti Then
                          Dim a188 As A188_MultiAzAccorpaOrdiniRicevuti = CType(f, A188_MultiAzAccorpaOrdiniRicevuti)
                          ' DropDown fills the companies before index 0 picks AZ2 and lists its
                          ' orders.
                          Evento(a188._cmb_ListaAziende, "OnDropDown", EventArgs.Empty)
                          a188._cmb_ListaAziende.SelectedIndex = 0
                          For Each i As Integer In spunte.Dequeue()
                              a188.ListView1.Items(i).Checked = True
                          Next
                          a188._bnAccorpa.PerformClick()
                      ElseIf TypeOf f Is A204_LottiScadenze Then
                          Dim a204 As A204_LottiScadenze = CType(f, A204_LottiScadenze)
                          ' Counts the grid rows whose LOTTO is L24. The single lot given must
                          ' appear exactly once.
                          lotti = a204._dgw_elenco.Rows.Cast(Of DataGridViewRow)().Count(Function(r) CStr(r.Cells("LOTTO").Value) = "L24")
                          a204._bn_stampa_Elenco.PerformClick()
                          a204._bn_Esci.PerformClick()
                      End If
                  End Sub, impostazioni:={"//NewFormMultiAzOrdiniInterni", "True", "//LOTTI_SCADENZE_Attiva", "True"}, rapporti:=rapporti, modelli:=modelli)
        ' The refusal for one order comes first, then the irreversibility question before the
        ' merge.
        Assert.Equal({"Selezionare almeno 2 Ordini!", "Si stanno per accorpare degli Ordini, operazione non reversibile!  CONTINUARE ?"}, _messaggi.ToArray())
        ' Each ticked order is staged with its own code, in the order of the rows ticked.
        Dim temporanei As String() = Chiamate("SP_MULTIAZ__ACCORPA_ORDINI_CREA_TABELLA_TEMP")
        Assert.Equal({"""ORD0000000000005""", """ORD0000000000006"""}, temporanei.Select(Function(c) Valore(c, "@codordine")).ToArray())
        Dim accorpamento As String = Chiamate("SP_MULTIAZ_ACCORPA_ORDINI").Single()
        Dim transazione As String = TransazioneDi(accorpamento)
        ' The staging calls must belong to the merge's transaction, and that transaction must be
        ' committed.
        Assert.All(temporanei, Sub(c) Assert.Contains(transazione & ",", c))
        Assert.Contains(Chiamate("commit"), Function(c) c.Contains(transazione & "}"))
        Assert.Equal(1, lotti)
        ' The test expects exactly two reads of the lots list across A204's display and its print.
        Assert.Equal(2, Chiamate("SP_SELECT_LOTTOSCADENZA_LISTA").Length)
        Assert.Contains("nomeRagioneSociale=Negozio di prova", rapporti)
        ' Exactly one template is used, the install's LOTTI_SCADENZE.rpt under Reports, Templates,
        ' ReportTemplates.
        Assert.Equal({IO.Path.Combine(_radice, "Reports", "Templates", "ReportTemplates", "LOTTI_SCADENZE.rpt")}, modelli.Select(Function(m) FileDelModello(m)))
    End Sub

    ''' <summary>
    ''' Job 15, customers' orders on the receipt (A209, from the customer choice B015 of the main
    ''' window's customer button, shown with the order mode on): the order clicked is read with its
    ''' lines and, moved to the bill (an outside document asked for), each line is written on the
    ''' receipt's bill and tied to its order line, the order kept on the receipt.
    ''' </summary>
    <Fact>
    Public Sub OrdiniSulloScontrino_OrdinePortatoSulConto()
        ' One customer order, OC 3 of BAR SPORT. Its body has one line A001 with 6 served at 0.50
        ' and the line key U0001. The article itself answers at 0.60. SP_SCRIVI_CONTO gives the
        ' new bill row id 1.
        AvviaServer("SP_NEW_ORDINI_ON_VENDITA_SELECT_TESTATE", "{""results"":[{""columns"":[""ANNO:int"",""TIPONUMERO"",""NUMERO:int"",""RAGSOC"",""CODORDINE"",""IDRIGA:int""],""rows"":[[2026,""OC"",3,""BAR SPORT"",""ORC0000000000003"",1]]}]}",
                    "SP_NEW_ORDINI_ON_VENDITA_SELECT_CORPO", "{""results"":[{""columns"":[""codProdotto"",""descrizione"",""prezzoVen:decimal(18,9)"",""qtaEvasa:decimal(18,9)"",""udm:tinyint"",""udmStr"",""rigoVendita:decimal(18,9)"",""univocoRigaOrdine""]," &
                        """rows"":[[""A001"",""ACQUA NATURALE"",0.50,6,1,""PZ"",3.00,""U0001""]]}]}",
                    "ZALVONOR_SP_GET_ARTICOLO_FOR_SCONTRINO", "{""results"":[{""columns"":[""CODARTICOLO:nchar(16)"",""GIACENZA:nvarchar(100)"",""DESCRIZIONE:nvarchar(200)"",""CONFEZIONE:bit"",""EURO:decimal(18,9)"",""VAR:decimal(18,9)""," &
                        """VENDITALIBERA:bit"",""ISRALRETOR:bit"",""RICHIEDIQUANTITA:bit""],""rows"":[[""A001"",""10"",""00000000000000000000ACQUA NATURALE"",false,0.60,0,false,false,false]]}]}",
                    "SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO", "{""output"":{""@isInBoundle"":false}}",
                    "SP_CHECK_CODARTICOLO_EDICOLA", "{""output"":{""@isNotEdicola"":true}}",
                    "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", "{""output"":{""@isEsente"":false}}",
                    "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO", "{""output"":{""@scartoAvvenuto"":false}}",
                    "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}",
                    "ZALVONOR_SP_ORDINI_ON_VENDITA_UPDATE_RIGA_BUFFER", "{""output"":{""@esito"":true}}")
        ' The receipt control is taken from the main window, so its order buffer can be checked
        ' after the run.
        Dim scontrino As A012_Scontrino = Nothing
        Programma(Function(principale, n)
                      scontrino = principale.A012_Scontrino1
                      ' The customer button is raised through its handler with no sender and no
                      ' event data. It opens B015.
                      Chiama(principale, "_pbp_T08_Timer_ClickPlus", Nothing, Nothing, False)
                      Return False
                  End Function,
                  Sub(f)
                      If TypeOf f Is B015_SelezioneCliente Then
                          ' B015's customer orders button opens A209, with the order mode switched
                          ' on in the settings.
                          CType(f, B015_SelezioneCliente)._btnOrdinativiClienti.PerformClick()
                      ElseIf TypeOf f Is A209_New_OrdiniOnScontrino Then
                          Dim a209 As A209_New_OrdiniOnScontrino = CType(f, A209_New_OrdiniOnScontrino)
                          a209._dgv_Testate.CurrentCell = a209._dgv_Testate.Rows(0).Cells("RAGSOC")
                          ' Column 3 is RAGSOC's place in the headers' columns (ANNO, TIPONUMERO,
                          ' NUMERO, RAGSOC). The mouse-up on row 0 reads the order's lines.
                          Chiama(a209, "_dgv_testate_CellMouseUp", a209._dgv_Testate, New DataGridViewCellMouseEventArgs(3, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                          ' Moving the order to the bill asks the outside-document question, which
                          ' is the only message expected.
                          a209._bnToBill.PerformClick()
                      End If
                  End Sub, impostazioni:={"//ZALVONOR_MODE_Enable", "True"})
        Assert.Equal({"Il cliente richiede Fattura o D.d.t. esterna a BELNEZARetail ?"}, _messaggi.ToArray())
        Assert.Equal("""ORC0000000000003""", Valore(Chiamate("SP_NEW_ORDINI_ON_VENDITA_SELECT_CORPO").Single(), "@codiceOrdine"))
        ' Single() checks that the order's one line was written to the bill once, as article A001.
        Dim riga As String = Chiamate("SP_SCRIVI_CONTO").Single()
        Assert.Contains("""value"":""A001", riga)
        ' After the move the receipt keeps the order's code in its order buffer.
        Assert.Equal("ORC0000000000003", scontrino._buffer_ZALVONOR_MODE_OrdineInterno._codOrdine_)
        ' the receipt's new row tied to the order's line, with the outside document asked for
        Dim legame As String = Chiamate("ZALVONOR_SP_ORDINI_ON_VENDITA_UPDATE_RIGA_BUFFER").Single()
        ' The link pairs the bill row id 1 returned by SP_SCRIVI_CONTO with the order line's
        ' U0001. @docCollegato is true because the outside document was asked for.
        Assert.Equal("1", Valore(legame, "@idRigaConto"))
        Assert.Equal("""U0001""", Valore(legame, "@univoco"))
        Assert.Equal("true", Valore(legame, "@docCollegato"))
    End Sub

    ''' <summary>Runs the program to A190 (H02) and its operations button, handing the A191 that opens to 'azione'.</summary>
    Private Sub SulleOperazioniOrdini(ByVal azione As Action(Of A191_New_Ordini_Operazioni))
        ' Walks to A190 through DOCUMENTI, H02 and presses the operations button. The step
        ' callback stops after that one call.
        Programma(Function(principale, n)
                      Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H02")
                      Schermo(Of A190_New_Ordini)()._bn_azioniSuOrdini.PerformClick()
                      Return False
                  End Function,
                  Sub(f)
                      ' Only A191 is handed to the action; other forms opened during the run are
                      ' left alone.
                      If TypeOf f Is A191_New_Ordini_Operazioni Then azione(CType(f, A191_New_Ordini_Operazioni))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Job 15, operations on orders (A191, from A190's operations button): the deleted order
    ''' clicked in its list is restored after the confirmation, by its code.
    ''' </summary>
    <Fact>
    Public Sub OperazioniOrdini_RipristinoOrdineEliminato()
        ' One deleted order, 9 of PANIFICIO, and the restore's message text.
        AvviaOrdini("SP_NEW_ORDINI_SELECT_ORDINI_ELIMINATI", "{""results"":[{""columns"":[""CODORDINE"",""numero:bigint"",""data"",""fornitore""],""rows"":[[""ORD0000000000009"",9,""01/12/2026"",""PANIFICIO""]]}]}",
                    "SP_NEW_ORDINI_RIPRISTINA_ORDINE_ELIMINATO", "{""output"":{""@msg"":""Ordine Ripristinato""}}")
        SulleOperazioniOrdini(
            Sub(a191)
                ' The deleted orders list lives on TabPage1, which must be selected before its
                ' grid is used.
                a191.TabControl1.SelectedTab = a191.TabPage1
                a191._dgv_listaNumeri.CurrentCell = a191._dgv_listaNumeri.Rows(0).Cells("numero")
                ' Column 1 is "numero" in the list's columns (CODORDINE, numero, …). The click on
                ' row 0 picks order 9.
                Chiama(a191, "_dgv_listaNumeri_CellMouseClick", a191._dgv_listaNumeri, New DataGridViewCellMouseEventArgs(1, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                a191._bn_RipristinaOrdineEliminato.PerformClick()
                a191._bn_esci.PerformClick()
            End Sub)
        ' The confirmation names order 9. The second message is the @msg text given by the
        ' restore's answer.
        Assert.Equal({"Ripristinare L'ordine n° 9 ?" & vbCrLf & "(Attenzione verranno ripristinate anche eventuali righe eliminate singolarmente in Precedenza.)", "Ordine Ripristinato"}, _messaggi.ToArray())
        Assert.Equal("""ORD0000000000009""", Valore(Chiamate("SP_NEW_ORDINI_RIPRISTINA_ORDINE_ELIMINATO").Single(), "@codOrdine"))
    End Sub

    ''' <summary>
    ''' Job 15, operations on orders (A191): the tobacco category picked after the tobacco
    ''' supplier's list was opened is saved with the category's own code.
    ''' </summary>
    <Fact>
    Public Sub OperazioniOrdini_CategoriaTabacchiSalvataColSuoCodice()
        ' Two categories, CAT02 being TABACCHI, and two suppliers for the tobacco layout.
        AvviaOrdini("SP_NEW_ORDINI_SELECT_CATEGORIE", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""CAT01"",""PANETTERIA""],[""CAT02"",""TABACCHI""]]}]}",
                    "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""F001"",""BEVANDE SRL""],[""F002"",""LOGISTA""]]}]}")
        SulleOperazioniOrdini(
            Sub(a191)
                ' Both lists are filled through DropDown, the category first and then the
                ' supplier. The category is picked only after the supplier's list was opened.
                Evento(a191._cmb_CategoriaTabacchi, "OnDropDown", EventArgs.Empty)
                Evento(a191._cmb_FornitoreTabacchi, "OnDropDown", EventArgs.Empty)
                ' Index 1 is TABACCHI. Its code CAT02, not its name, must be saved.
                a191._cmb_CategoriaTabacchi.SelectedIndex = 1
                a191._bn_esci.PerformClick()
            End Sub)
        Assert.Empty(_messaggi)
        Assert.Equal("""CAT02""", Valore(Chiamate("SP_NEW_ORDINI_SET_IMPOSTAZIONI_GENERALI_CAT_TABACCHI").Single(), "@codCategoria"))
    End Sub

    ''' <summary>
    ''' Job 15, operations on orders (A191's import/export settings): the setting clicked in the
    ''' export list is updated, which clears the form; 'Elimina Settaggio' pressed then, with no
    ''' setting clicked, deletes nothing.
    ''' </summary>
    <Fact>
    Public Sub OperazioniOrdini_SettaggioAggiornato_EliminaSenzaSceltaNonCancella()
        ' One export setting, ID 5 of PANIFICIO. Its detail answer, and an update that gives no
        ' message back.
        AvviaOrdini("SP_NEW_ORDINI_SELECT_IMPORT_EXPORT", Tabella("Fornitore|Locazione|Nome|Tipo|Evento|wstgs|ID:int", """PANIFICIO"",""/tmp/ordini"",""ordine"",""Esportazione"",""Pressione Pulsante Spedisci"",""0"",5"),
                    "SP_NEW_ORDINI_SELECT_SETTAGGIO_IMPORT_EXPORT", Tabella("FORNITORE|CODFORNITORE|TIPO:int|ESTENSIONE:int|EVENTO:int|WSBELNEZA:bit", """PANIFICIO"",""F002"",0,0,1,false"),
                    "SP_NEW_ORDINI_UPDATE_IMPORT_EXPORT", "{""output"":{""@msg"":""""}}")
        SulleOperazioniOrdini(
            Sub(a191)
                ' The import/export settings sit on TabPage5.
                a191.TabControl1.SelectedTab = a191.TabPage5
                a191._dgv_export.CurrentCell = a191._dgv_export.Rows(0).Cells("Fornitore")
                ' The click handler is called with the export grid as sender, as a click on that
                ' grid would call it.
                Chiama(a191, "_dgv_import_export_Click", a191._dgv_export, EventArgs.Empty)
                ' The update takes the clicked setting's ID 5 and clears the form. The following
                ' 'Elimina' therefore has no setting chosen.
                a191._bn_InsertImportExport.PerformClick()
                a191._bn_elimina.PerformClick()
                a191._bn_esci.PerformClick()
            End Sub)
        Assert.Empty(_messaggi)
        Assert.Equal("5", Valore(Chiamate("SP_NEW_ORDINI_UPDATE_IMPORT_EXPORT").Single(), "@id"))
        ' With nothing chosen, no delete call may be made.
        Assert.Empty(Chiamate("SP_NEW_ORDINI_DELETE_SETTAGGIO_IMPORT_EXPORT"))
    End Sub

    ''' <summary>The supplier's record and its town as SP_SELECT_FULL_FORNITORE_FROM_CODICE and its look-ups give them.</summary>
    Private Shared ReadOnly Fornitore As String() = {
        "SP_SELECT_FULL_FORNITORE_FROM_CODICE", "{""results"":[{""columns"":[" & String.Join(",", "DENOMINAZIONE VIA CODICECOMUNE TELEFONO CODICEPAGAMENTO FAX NUMEROCELLULARE INDIRIZZOMAIL CODICEFISCALE PIVA NOMEBREVE COGNOME NOME IBAN IBANDESC WEB".Split(" "c).Select(Function(c) """" & c & """")) &
            "],""rows"":[[""PANIFICIO SRL"",""VIA ROMA 1"",""F205"","""","""","""","""","""","""",""01234567890"","""","""","""","""","""",""""]]}]}",
        "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
        "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MI""}}",
        "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""""}}"}

    ''' <summary>A190's new order for PANIFICIO with one line (A199's set-up), then the steps given on it.</summary>
    Private Sub NuovoOrdine(ByVal azione As Action(Of A190_New_Ordini), ByVal altre As Action(Of Form), Optional ByVal rapporti As List(Of String) = Nothing,
                            Optional ByVal risposta As Func(Of String, DialogResult?) = Nothing, Optional ByVal impostazioni As String() = Nothing,
                            Optional ByVal modelli As List(Of String) = Nothing)
        ' These answers replace the empty order of AvviaOrdini before the run. The new order gets
        ' one line, 6 × PANE 1KG at 1.50 (9 in total), with import/export switched off.
        ScriviRisposte("SP_NEW_ORDINI_SELECT_RIGHE_ORDINE", "{""results"":[{""columns"":[""id:bigint"",""codProdotto"",""codProdottoFornitore"",""descrizione"",""qta:decimal(18,9)"",""prezzo:decimal(18,9)"",""automatico:bit"",""modificato:bit""]," &
                           """rows"":[[7,""A001"",""B77"",""PANE 1KG"",6,1.50,false,false]]}],""output"":{""@totaleOrdine"":9,""@totaleRighe"":1,""@totaleKG"":0,""@totaleOrdineVendita"":0,""@infoDoc"":""""}}",
                       "SP_NEW_ORDINI_ABILITA_IMPORTEXPORT", "{""output"":{""@esito"":false}}")
        ' Picks PANIFICIO in row 1, creates the new order ORD…12, then runs the caller's steps on
        ' A190. The optional arguments pass straight through to Programma.
        Programma(Function(principale, n)
                      Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H02")
                      Dim a190 As A190_New_Ordini = Schermo(Of A190_New_Ordini)()
                      a190._dgv_fornitori.CurrentCell = a190._dgv_fornitori.Rows(1).Cells("CODFORNITORE")
                      Chiama(a190, "_dgv_griglie_CellMouseUp", a190._dgv_fornitori, New DataGridViewCellMouseEventArgs(0, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                      a190._bn_nuovoOrdine.PerformClick()
                      azione(a190)
                      Return False
                  End Function, altre, rapporti:=rapporti, risposta:=risposta, impostazioni:=impostazioni, modelli:=modelli)
    End Sub

    ''' <summary>
    ''' Job 15, an order's info (A192, from A190's info button on the new order) shows its VAT
    ''' totals and prints the supplier's order; its notes (A193, from A192's notes button) keep the
    ''' supplier's document number and the notes typed, saved on the way out. The enlarged grid
    ''' (GRIGLIA ZOOM +) then shows the order's line.
    ''' </summary>
    <Fact>
    Public Sub InfoOrdine_StampaENote()
        ' Supplier data for the printed order, plus the order's VAT summary. 9,00 at 4% gives 0,36
        ' of VAT, so 9,36 gross. The text fields keep comma decimals.
        AvviaOrdini(Fornitore.Concat({
                    "SP_NEW_ORDINI_SELECT_INFO_ORDINE", "{""results"":[{""columns"":[""DENOMINAZIONE"",""IMPONIBILE"",""IVA"",""LORDO""],""rows"":[[""IVA 4%"",""9,00"",""0,36"",""9,36""]]}]," &
                        """output"":{""@totaleImponibiliNOscontati"":""9,00"",""@totaleRighe"":""1"",""@numeroPezzi"":""6"",""@numeroConf"":""0"",""@descrPagamento"":"""",""@totaleImponibiliScontati"":""9,00""," &
                        """@totaleAliquote"":""0,36"",""@totaleLordiAcquistoScontati"":""9,36"",""@totaleLordiAcquistoScontatiArrot"":""9,36"",""@totaliVendita"":""0"",""@valoreSconto"":""0"",""@aliquotaSconto"":""0""}}",
                    "SP_NEW_ORDINI_SELECT_INFO3_ORDINE", "{""output"":{""@totKg"":0,""@totConf"":0}}",
                    "SP_NEW_ORDINI_SELECT_NOTE_ORDINE", "{""output"":{""@CAUSALE"":"""",""@DENCAUSALE"":""""}}",
                    "SP_NEW_ORDINI_SEGNALA_VALORI_ZERO", "{""output"":{""@result"":false}}",
                    "SP_NEW_ORDINI_GET_CORPO_FOR_REPORT", "{""results"":[{""columns"":[""CODPRODOTTO"",""DESCRIZIONE"",""QTA:decimal(18,9)""],""rows"":[[""B77"",""PANE 1KG"",6]]}]," &
                        """output"":{""@destinazioneMerce"":"""",""@tipoPagamento"":"""",""@rifDoc"":"""",""@tipoDoc"":"""",""@dataDoc"":"""",""@note"":""CONSEGNA MATTINO"",""@totVendita"":""0""}}"}).ToArray())
        Dim rapporti As New List(Of String), aliquota As String = Nothing, zoom As String = Nothing
        NuovoOrdine(Sub(a190)
                        ' The info button opens A192, handled in the form callback. The grid
                        ' switch then shows the enlarged lines grid.
                        a190._bn_info.PerformClick()
                        a190._bn_cambiaGrigliaRighe.PerformClick()
                        zoom = String.Join(",", From r As DataGridViewRow In a190._dgv_righeMAXI.Rows Select r.Cells("descrizione").Value)
                    End Sub,
                    Sub(f)
                        If TypeOf f Is A192_New_Ordini_Info_Ordini Then
                            Dim a192 As A192_New_Ordini_Info_Ordini = CType(f, A192_New_Ordini_Info_Ordini)
                            ' The IVA cell keeps the VAT amount 0,36 as given, not the rate.
                            aliquota = CStr(a192._dgv_Dettaglio.Rows(0).Cells("IVA").Value)
                            ' The generic order print gives the report parameters checked below
                            ' (PANIFICIO SRL, number 12, total 9,36).
                            a192._bn_Ordine_generico.PerformClick()
                            ' The notes button opens A193 before A192 closes.
                            a192._bn_Note.PerformClick()
                            a192._bn_esci.PerformClick()
                            ' The VAT grid must lie below the text box that carries its column
                            ' titles.
                            Assert.True(a192._dgv_Dettaglio.Top >= a192.TextBox2.Bottom, "the VAT grid lies under its column titles")
                        ElseIf TypeOf f Is A193_New_Ordini_Note Then
                            Dim a193 As A193_New_Ordini_Note = CType(f, A193_New_Ordini_Note)
                            a193._txtnDdt.Text = "DDT 55"
                            ' Index 1 of the document type list is saved as @tipoDoc 1.
                            a193._cmb_tipoDoc.SelectedIndex = 1
                            a193._txtNotes.Text = "CONSEGNA MATTINO"
                            ' Leaving A193 saves the notes, so the notes insert happens on exit.
                            a193._bn_esci.PerformClick()
                        End If
                    End Sub, rapporti)
        Assert.Empty(_messaggi)
        Assert.Equal("0,36", aliquota)
        Assert.Equal("PANE 1KG", zoom)
        ' IntestatarioR1 carries the supplier record's DENOMINAZIONE, not the short name used in
        ' the lists.
        Assert.Contains("IntestatarioR1=PANIFICIO SRL", rapporti)
        Assert.Contains("NumeroDocumento=12", rapporti)
        Assert.Contains("TotaleDocumento=9,36", rapporti)
        Assert.Equal("""ORD0000000000012""", Valore(Chiamate("SP_NEW_ORDINI_GET_CORPO_FOR_REPORT").Single(), "@codOrdine"))
        Dim note As String = Chiamate("SP_NEW_ORDINI_INSERT_NOTE_ORDINE").Single()
        Assert.Equal("""ORD0000000000012""", Valore(note, "@codOrdine"))
        Assert.Equal("""DDT 55""", Valore(note, "@nddt"))
        Assert.Equal("1", Valore(note, "@tipoDoc"))
        Assert.Equal("""CONSEGNA MATTINO""", Valore(note, "@note"))
    End Sub

    ''' <summary>
    ''' Job 15, an order's generation errors (A194, shown by A190 when the order has some, as the
    ''' product sheet asks it): the list prints from the install's template.
    ''' </summary>
    <Fact>
    Public Sub ErroriOrdine_StampaColModelloDellInstallazione()
        ' One generation error for A001, plus the print's rows and supplier.
        AvviaOrdini("SP_NEW_ORDINI_SELECT_BUGS", Tabella("prodotto|testo", """A001"",""PREZZO MANCANTE"""),
                    "SP_NEW_ORDINI_PRINT_BUGS", "{""results"":[{""columns"":[""prodotto"",""testo""],""rows"":[[""A001"",""PREZZO MANCANTE""]]}],""output"":{""@fornitore"":""PANIFICIO""}}")
        Dim modelli As New List(Of String)
        NuovoOrdine(Sub(a190)
                        ' From this point on the error check answers true, and A190's error flag
                        ' is set. The question about showing the errors follows.
                        ScriviRisposte("SP_NEW_ORDINI_CHECK_BUGS", "{""output"":{""@esito"":true}}")
                        a190._visualizzaErrori_ = True
                    End Sub,
                    Sub(f)
                        ' Only A194 is handled. Its print and then its exit run in that order.
                        If Not TypeOf f Is A194_New_Ordini_Bugs Then Exit Sub
                        CType(f, A194_New_Ordini_Bugs)._bn_stampa.PerformClick()
                        CType(f, A194_New_Ordini_Bugs)._bnEsci.PerformClick()
                    End Sub, modelli:=modelli)
        Assert.Equal({"Sono Presenti Errori nella generazione, VISUALIZZARLI ?"}, _messaggi.ToArray())
        ' The print uses NEW_ORDINI_BUGS.rpt from the install's NEW_ORDINI_Templates folder.
        Assert.Equal({IO.Path.Combine(_radice, "Reports", "Templates", "NEW_ORDINI_Templates", "NEW_ORDINI_BUGS.rpt")}, modelli.Select(Function(m) FileDelModello(m)))
    End Sub

    ''' <summary>
    ''' Job 15, an order's info (A192): the tax-stamp booking asks its delivery date (V025); a
    ''' cancelled date prints nothing, a confirmed one prints the booking with that date.
    ''' </summary>
    <Fact>
    Public Sub InfoOrdine_PrenotazioneValoriBollatiSoloConDataConfermata()
        AvviaOrdini(Fornitore.Concat({
                    "SP_NEW_ORDINI_SELECT_INFO_ORDINE", "{""output"":{""@totaleImponibiliNOscontati"":""9,00"",""@totaleRighe"":""1"",""@numeroPezzi"":""6"",""@numeroConf"":""0"",""@descrPagamento"":"""",""@totaleImponibiliScontati"":""9,00""," &
                        """@totaleAliquote"":""0,36"",""@totaleLordiAcquistoScontati"":""9,36"",""@totaleLordiAcquistoScontatiArrot"":""9,36"",""@totaliVendita"":""0"",""@valoreSconto"":""0"",""@aliquotaSconto"":""0""}}",
                    "SP_NEW_ORDINI_SELECT_INFO3_ORDINE", "{""output"":{""@totKg"":0,""@totConf"":0}}",
                    "SP_NEW_ORDINI_GET_CORPO_FOR_VALORI_BOLLATI", "{""results"":[{""columns"":[""CODPRODOTTO"",""DESCRIZIONE"",""QTA:decimal(18,9)""],""rows"":[[""B77"",""MARCA DA BOLLO"",6]]}],""output"":{""@msg"":""""}}"}).ToArray())
        ' The queue gives the V025 answers in order: the first date is cancelled, the second
        ' confirmed.
        Dim rapporti As New List(Of String), conferme As New Queue(Of Boolean)({False, True})
        NuovoOrdine(Sub(a190) a190._bn_info.PerformClick(),
                    Sub(f)
                        If TypeOf f Is A192_New_Ordini_Info_Ordini Then
                            Dim a192 As A192_New_Ordini_Info_Ordini = CType(f, A192_New_Ordini_Info_Ordini)
                            ' Two presses, each opening V025 and taking the next queued answer.
                            a192._bn_PrenValoriBollati.PerformClick()
                            a192._bn_PrenValoriBollati.PerformClick()
                            a192._bn_esci.PerformClick()
                        ElseIf TypeOf f Is V025_CommonDataSelector Then
                            Dim selettore As V025_CommonDataSelector = CType(f, V025_CommonDataSelector)
                            ' A True dequeued confirms the date and a False cancels it.
                            If conferme.Dequeue() Then selettore._bnConferma.PerformClick() Else selettore._bnAnnulla.PerformClick()
                        End If
                    End Sub, rapporti)
        Assert.Empty(_messaggi)
        ' Only the confirmed booking reads the stamps' body and prints. That gives one call, and
        ' one report with a "data=" parameter.
        Assert.Single(Chiamate("SP_NEW_ORDINI_GET_CORPO_FOR_VALORI_BOLLATI"))
        Assert.Single(rapporti, Function(r) r.StartsWith("data="))
    End Sub

    ''' <summary>
    ''' Job 15, a new product from the order (A196, from A190's barcode field when the barcode is
    ''' not in the register and its creation is confirmed): 'Inserisci' with no category is
    ''' refused; with the category, units, name and price picked it creates the product for the
    ''' supplier with the barcode, and A190 adds it to the new order at that price.
    ''' </summary>
    <Fact>
    Public Sub NuovoProdottoDaOrdine_CreatoEAggiunto()
        ' @idriga -1 marks the barcode as unknown, which leads to the creation question. The
        ' product created comes back as A050 and is added to the order with purchase price 1.2.
        AvviaOrdini("SP_NEW_ORDINI_INSERT_PRODOTTO_BY_BARCODE", "{""output"":{""@idriga"":-1,""@qtaGiaPresente"":0,""@prezzoVendita"":0,""@prezzo"":0,""@isPresent"":0,""@scontoAssoluto"":0,""@scontoPerc"":0}}",
                    "SP_NEW_ORDINI_INSERT_PRODOTTO_ONFLY_RECUPERO_VALORI", "{""output"":{""@categoria"":"""",""@peso"":0,""@agio"":0,""@tabacchi"":false,""@codcategoria"":"""",""@TIPOAGIO"":0}}",
                    "SP_NEW_ORDINI_SELECT_CATEGORIE", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""CAT01"",""PANETTERIA""]]}]}",
                    "SP_NEW_ORDINI_SELECT_UDM_FOR_RIGHE_ORDINE", "{""results"":[{""columns"":[""ID:tinyint"",""VALORE""],""rows"":[[1,""PZ""]]}]}",
                    "SP_NEW_ORDINI_INSERT_PRODOTTO_ONFLY", "{""output"":{""@esito"":1,""@msg"":"""",""@codProdotto"":""A050"",""@codartfornitoreOUT"":""B90""}}",
                    "SP_NEW_ORDINI_INSERT_PRODOTTO_IN_ORDINE", "{""output"":{""@idriga"":8,""@prezzoVendita"":0,""@qtaGiaPresente"":0,""@isPresent"":0,""@scontoAssoluto"":0,""@scontoPerc"":0,""@prezzoAcq"":1.2}}")
        NuovoOrdine(Sub(a190)
                        ' Enter in A190's barcode field starts the lookup. The default answer to
                        ' "Crearlo ?" opens A196.
                        a190._txt_barcode.Text = "8000000000011"
                        Evento(a190._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    End Sub,
                    Sub(f)
                        If TypeOf f Is A196_New_Ordini_Insert_Anagrafica_Prodotto Then
                            Dim a196 As A196_New_Ordini_Insert_Anagrafica_Prodotto = CType(f, A196_New_Ordini_Insert_Anagrafica_Prodotto)
                            ' The first press has no category and must give "Selezionare la
                            ' Categoria!".
                            a196._bnInserisci.PerformClick()
                            ' Each list is filled through DropDown before index 0 is picked:
                            ' CAT01, then unit 1 (PZ) for both unit boxes.
                            For Each combo As ComboBox In {a196._cmb_Categoria, a196._cmb_uma, a196._cmb_umr}
                                Evento(combo, "OnDropDown", EventArgs.Empty)
                                combo.SelectedIndex = 0
                            Next
                            a196._txt_descrizione.Text = "PANE INTEGRALE"
                            ' The price is typed with a comma, as the screen's culture reads it.
                            ' It becomes 1.2, sent as @prezzo 1.200000000.
                            a196._txt_przacq.Text = "1,20"
                            a196._bnInserisci.PerformClick()
                        End If
                    End Sub)
        Assert.Equal({"Prodotto NON presente nell'anagrafica, Crearlo ?", "Selezionare la Categoria!"}, _messaggi.ToArray())
        Dim prodotto As String = Chiamate("SP_NEW_ORDINI_INSERT_PRODOTTO_ONFLY").Single()
        Assert.Equal("""F002""", Valore(prodotto, "@codFornitore"))
        Assert.Equal("""CAT01""", Valore(prodotto, "@CodCategoria"))
        ' The barcode reaches the product insert with a '§' after it, exactly as asserted.
        Assert.Equal("""8000000000011§""", Valore(prodotto, "@barcode"))
        Assert.Equal("""PANE INTEGRALE""", Valore(prodotto, "@descrizione"))
        ' @uma is the unit's ID 1, not its text PZ.
        Assert.Equal("1", Valore(prodotto, "@uma"))
        Dim riga As String = Chiamate("SP_NEW_ORDINI_INSERT_PRODOTTO_IN_ORDINE").Single()
        Assert.Equal("""ORD0000000000012""", Valore(riga, "@codOrdine"))
        Assert.Equal("""A050""", Valore(riga, "@codiceProdotto"))
        Assert.Equal("1.200000000", Valore(riga, "@prezzo"))
    End Sub

    ''' <summary>
    ''' Job 15, a barcode tied to a product already in the register (A201_New_Ordini_AssociaBarcode,
    ''' from A190's barcode field when the barcode is unknown, its creation declined and the
    ''' association confirmed): the product found by its name and clicked gets the barcode, and A190
    ''' adds it to the new order at its purchase price.
    ''' </summary>
    <Fact>
    Public Sub AssociaBarcode_ProdottoEsistente()
        ' An unknown barcode again. The search by name offers PANE 1KG (A001, supplier code B77)
        ' at 1.5.
        AvviaOrdini("SP_NEW_ORDINI_INSERT_PRODOTTO_BY_BARCODE", "{""output"":{""@idriga"":-1,""@qtaGiaPresente"":0,""@prezzoVendita"":0,""@prezzo"":0,""@isPresent"":0,""@scontoAssoluto"":0,""@scontoPerc"":0}}",
                    "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", "{""results"":[{""columns"":[""CODICE"",""CODICEFORNITORE"",""NOMEFORNITORE"",""PREZZO:decimal(18,9)"",""DESCRIZIONE"",""GIACENZA"",""ORDGENERALE"",""VANTAGGIOSO:int""]," &
                        """rows"":[[""A001"",""B77"",""PANIFICIO"",1.5,""PANE 1KG"",""4"",""0"",0]]}]}",
                    "SP_NEW_ORDINI_INSERT_PRODOTTO_IN_ORDINE", "{""output"":{""@idriga"":8,""@prezzoVendita"":0,""@qtaGiaPresente"":0,""@isPresent"":0,""@scontoAssoluto"":0,""@scontoPerc"":0,""@prezzoAcq"":1.5}}")
        NuovoOrdine(Sub(a190)
                        a190._txt_barcode.Text = "8000000000011"
                        Evento(a190._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    End Sub,
                    Sub(f)
                        If TypeOf f Is A201_New_Ordini_AssociaBarcode Then
                            Dim a201 As A201_New_Ordini_AssociaBarcode = CType(f, A201_New_Ordini_AssociaBarcode)
                            ' Typing PANE and raising KeyUp runs the name search, recorded with
                            ' @modalita 2.
                            a201._txt_descrizione.Text = "PANE"
                            Evento(a201._txt_descrizione, "OnKeyUp", New KeyEventArgs(Keys.E))
                            a201._dgv_ListaXDescrizione.CurrentCell = a201._dgv_ListaXDescrizione.Rows(0).Cells("DESCRIZIONE")
                            ' A click on row 0 ties the barcode to A001. A190 then adds A001 to
                            ' the order.
                            Evento(a201._dgv_ListaXDescrizione, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(0, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                        End If
                    End Sub, risposta:=Function(testo) If(testo.StartsWith("Prodotto NON presente"), DialogResult.Cancel, CType(Nothing, DialogResult?)))
        ' The creation question, which risposta cancels, is followed by the association question,
        ' left to its default answer.
        Assert.Equal({"Prodotto NON presente nell'anagrafica, Crearlo ?", "Associare Barcode a Prodotto Esistente?"}, _messaggi.ToArray())
        Assert.Equal("2", Valore(Chiamate("SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO").Single(), "@modalita"))
        Dim barcode As String = Chiamate("SP_INSERT_BARCODES").Single()
        Assert.Equal("""A001""", Valore(barcode, "@codArticolo"))
        ' Unlike the new product's insert, the barcode is stored with no trailing character.
        Assert.Equal("""8000000000011""", Valore(barcode, "@barcode"))
        Dim riga As String = Chiamate("SP_NEW_ORDINI_INSERT_PRODOTTO_IN_ORDINE").Single()
        Assert.Equal("""A001""", Valore(riga, "@codiceProdotto"))
        Assert.Equal("""B77""", Valore(riga, "@codiceArtfornProdotto"))
        Assert.Equal("1.500000000", Valore(riga, "@prezzo"))
    End Sub

    ''' <summary>
    ''' Job 15, a product found by its name in A190's search on the new order: its row clicked
    ''' with the mouse (the grid's own down, up and click) adds it to the order at its price and
    ''' empties the list.
    ''' </summary>
    <Fact>
    Public Sub RicercaPerNome_RigaCliccataAggiunta()
        ' Same search answer as in the barcode test, here from A190's own name box.
        AvviaOrdini("SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", "{""results"":[{""columns"":[""CODICE"",""CODICEFORNITORE"",""NOMEFORNITORE"",""PREZZO:decimal(18,9)"",""DESCRIZIONE"",""GIACENZA"",""ORDGENERALE"",""VANTAGGIOSO:int""]," &
                        """rows"":[[""A001"",""B77"",""PANIFICIO"",1.5,""PANE 1KG"",""4"",""0"",0]]}]}",
                    "SP_NEW_ORDINI_INSERT_PRODOTTO_IN_ORDINE", "{""output"":{""@idriga"":8,""@prezzoVendita"":0,""@qtaGiaPresente"":0,""@isPresent"":0,""@scontoAssoluto"":0,""@scontoPerc"":0,""@prezzoAcq"":1.5}}")
        Dim righe As Integer = -1
        NuovoOrdine(Sub(a190)
                        a190._txt_descrizione.Text = "PANE"
                        ' The KeyUp after the text runs the search that fills A190's list.
                        Evento(a190._txt_descrizione, "OnKeyUp", New KeyEventArgs(Keys.E))
                        ' ClicCella clicks the cell as the mouse would. DoEvents lets the work
                        ' queued by the click run before the list is counted.
                        ClicCella(a190._dgv_ListaXDescrizione, 0, a190._dgv_ListaXDescrizione.Columns("DESCRIZIONE").Index)
                        Application.DoEvents()
                        righe = a190._dgv_ListaXDescrizione.Rows.Count
                    End Sub, Nothing)
        Assert.Empty(_messaggi)
        ' The list must be empty after the product was added.
        Assert.Equal(0, righe)
        Dim riga As String = Chiamate("SP_NEW_ORDINI_INSERT_PRODOTTO_IN_ORDINE").Single()
        Assert.Equal("""A001""", Valore(riga, "@codiceProdotto"))
        Assert.Equal("1.500000000", Valore(riga, "@prezzo"))
    End Sub

    ''' <summary>
    ''' Job 15, the Easy check of an order's arrival (A198, from A190's Easy button, shown for an
    ''' order on its way, clicked in A190's order list): its containers (A203, from A198's containers button) register the box typed with
    ''' its quantities and list the articles passed into it; the barcode then scanned in automatic mode adds 1 to its order line's
    ''' arrived quantity and to the box, and the line is found again in the reloaded grid.
    ''' </summary>
    <Fact>
    Public Sub ControlloEasy_ScatolaEBarcode()
        ' The name carries a parameter, so this answer holds only for calls on ORD…11. It makes
        ' order 11 "IN ARRIVO" (type 2), while the base answer still gives type 1 to other orders.
        ' The line has 6 requested, 1 arrived, a difference of -5, and the barcode resolves to
        ' line id 7.
        AvviaOrdini("SP_NEW_ORDINI_SELECT_TIPO_ORDINE@codOrdine=ORD0000000000011", "{""results"":[{""columns"":[""ID:tinyint"",""TIPO""],""rows"":[[2,""IN ARRIVO""]]}],""output"":{""@default"":2}}",
                    "SP_NEW_ORDINI_SELECT_NUMERO_ORDINE_BY_FORNITORE", "{""results"":[{""columns"":[""CODORDINE"",""CODFORNITORE"",""NUMEROORDINE:int""],""rows"":[[""ORD0000000000011"",""F002"",11]]}]}",
                    "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EASY_CONTROL", "{""results"":[{""columns"":[""id:bigint"",""codProdottoFornitore"",""descrizione"",""qtaRic:decimal(18,9)"",""qtaArr:decimal(18,9)"",""differenza:decimal(18,9)"",""modificato:bit""]," &
                        """rows"":[[7,""B77"",""PANE 1KG"",6,1,-5,true]]}],""output"":{""@totaleOrdine"":9,""@totaleRighe"":1,""@denFornitore"":""PANIFICIO"",""@codClienteOUT"":"""",""@denCliente"":"""",""@totaleKG"":0,""@totaleOrdineVendita"":0}}",
                    "SP_NEW_ORDINI_SELECT_CONTENITORE", "{""results"":[{""columns"":[""CODFORN"",""DESCRIZIONE"",""QTA:decimal(18,9)"",""QTARICHIESTA:decimal(18,9)""],""rows"":[[""B77"",""PANE 1KG"",1,6]]}],""output"":{""@qtaArt"":10,""@qtaConf"":2,""@qtaArtSum"":10,""@qtaConfSum"":2}}",
                    "SP_NEW_ORDINI_SELECT_SIT_CONTENITORE", "{""output"":{""@msg"":"""",""@qtaTOT"":0,""@qtaConfTOT"":0,""@tipo"":0}}",
                    "SP_NEW_ORDINI_SELECT_PRODOTTO_FOR_EASY_CONTROL", "{""output"":{""@idResult"":7,""@qtainConf"":1}}",
                    "SP_NEW_ORDINI_UPDATE_RIGA_ORDINE_FOR_EASY_CONTROL", "{""output"":{""@qtamodificataOUT"":1,""@msg"":"""",""@totaleOrdine"":9,""@totaleRighe"":1,""@conf"":0,""@kg"":0,""@totaleKG"":0,""@totaleOrdineVendita"":0}}",
                    "SP_NEW_ORDINI_UPDATE_RIGA_ORDINE_GEST_CONTENITORI", "{""output"":{""@msg"":"""",""@qtamodificataOUT"":1,""@codProdotto"":""A001""}}")
        Dim riga As Integer = -1, passata As String = Nothing
        NuovoOrdine(Sub(a190)
                        ' Order 11 is clicked in A190's order list before the Easy button.
                        a190._dgv_numero.CurrentCell = a190._dgv_numero.Rows(0).Cells("NUMEROORDINE")
                        Chiama(a190, "_dgv_griglie_CellMouseUp", a190._dgv_numero, New DataGridViewCellMouseEventArgs(a190._dgv_numero.CurrentCell.ColumnIndex, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                        a190._bn_easy_control.PerformClick()
                    End Sub,
                    Sub(f)
                        If TypeOf f Is A198_New_Ordini_Controllo_Easy Then
                            Dim a198 As A198_New_Ordini_Controllo_Easy = CType(f, A198_New_Ordini_Controllo_Easy)
                            ' The containers button opens A203, which registers box SC01 before
                            ' the barcode is scanned.
                            a198._bn_conteggioPassaggi.PerformClick()
                            a198._txt_barcode.Text = "8000000000011"
                            Evento(a198._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                            ' The reloaded grid must be positioned on row 0, the line just
                            ' updated.
                            riga = a198._dgv_righe.CurrentCell.RowIndex
                            a198._bnEsci.PerformClick()
                        ElseIf TypeOf f Is A203_New_Ordini_Controllo_Easy_Scatole Then
                            Dim a203 As A203_New_Ordini_Controllo_Easy_Scatole = CType(f, A203_New_Ordini_Controllo_Easy_Scatole)
                            a203._txt_codicescatola.Text = "SC01"
                            ' 10 articles and 2 packs. The insert records the articles as
                            ' 10.000000000.
                            a203._txt_qtArt.Text = "10"
                            a203._txt_qtaConf.Text = "2"
                            a203._bnInserisci.PerformClick()
                            ' The articles passed into the box come from the container's answer,
                            ' where PANE 1KG is row 0.
                            passata = CStr(a203._dgw_Articoli_Passati("DESCRIZIONE", 0).Value)
                        End If
                    End Sub)
        Assert.Empty(_messaggi)
        Dim scatola As String = Chiamate("SP_NEW_ORDINI_INSERT_ANAGRAFICA_CONTENITORI").Single()
        Assert.Equal("""ORD0000000000011""", Valore(scatola, "@codOrdine"))
        Assert.Equal("""SC01""", Valore(scatola, "@codContenitore"))
        Assert.Equal("10.000000000", Valore(scatola, "@qtaContenitoreArt"))
        Assert.Equal("""8000000000011""", Valore(Chiamate("SP_NEW_ORDINI_SELECT_PRODOTTO_FOR_EASY_CONTROL").Single(), "@barCode"))
        Dim arrivo As String = Chiamate("SP_NEW_ORDINI_UPDATE_RIGA_ORDINE_FOR_EASY_CONTROL").Single()
        Assert.Equal("7", Valore(arrivo, "@idRiga"))
        ' The scan adds exactly one piece: @qtamodificata 1 for line id 7.
        Assert.Equal("1.000000000", Valore(arrivo, "@qtamodificata"))
        Dim contenitore As String = Chiamate("SP_NEW_ORDINI_UPDATE_RIGA_ORDINE_GEST_CONTENITORI").Single()
        Assert.Equal("""SC01""", Valore(contenitore, "@codContenitore"))
        Assert.Equal("7", Valore(contenitore, "@idRiga"))
        Assert.Equal(0, riga)
        Assert.Equal("PANE 1KG", passata)
    End Sub

    ''' <summary>
    ''' A200 (from A190's old-orders button on the new order, shown with its setting on) with
    ''' PANIFICIO's old order 5 and its line: the order clicked, its line shown, then, after
    ''' 'prima', imported. Returns the line's name shown.
    ''' </summary>
    Private Function ImportaOrdineVecchio(Optional ByVal prima As Action = Nothing) As String
        ' One old order, 5 of PANIFICIO (code OLD…5, supplier F002), with one line of 6 PANE 1KG.
        AvviaOrdini("SP_NEW_ORDINI_ORDINI_OLD_SELECT_LISTA", "{""results"":[{""columns"":[""NUMEROORDINE:int"",""DENOMINAZIONEFORNITORE"",""DATA:datetime"",""CODORDINE"",""CODFORNITORE""]," &
                        """rows"":[[5,""PANIFICIO"",""2026-12-01 10:30:00"",""OLD0000000000005"",""F002""]]}]}",
                    "SP_NEW_ORDINI_ORDINI_OLD_SELECT_RIGHE", "{""results"":[{""columns"":[""CODFORNITORE"",""DENOMINAZIONE"",""QUANTITA:decimal(18,9)"",""UNITA"",""DENCLIENTE"",""CLIENTE"",""CODARTICOLO""]," &
                        """rows"":[[""B77"",""PANE 1KG"",6,""PZ"","""","""",""A001""]]}]}")
        Dim articolo As String = Nothing
        ' A190's old-orders button is shown because the setting below is on. Its press opens A200.
        NuovoOrdine(Sub(a190) a190._btn_ordini_old.PerformClick(),
                    Sub(f)
                        If TypeOf f Is A200_New_Ordini_OrdiniOld Then
                            Dim a200 As A200_New_Ordini_OrdiniOld = CType(f, A200_New_Ordini_OrdiniOld)
                            ' The compile button is pressed before the order is clicked. The
                            ' mouse-up on row 0 then loads its line.
                            a200._bn_Compilazione.PerformClick()
                            a200._dgv_Lista.CurrentCell = a200._dgv_Lista.Rows(0).Cells("NUMEROORDINE")
                            Chiama(a200, "_dgv_Lista_CellMouseUp", a200._dgv_Lista, New DataGridViewCellMouseEventArgs(0, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                            articolo = CStr(a200._dgv_righe("DENOMINAZIONE", 0).Value)
                            ' prima runs after the new order ORD…12 already exists and before the
                            ' import. Any answer it changes therefore affects only the import's
                            ' own calls.
                            If prima IsNot Nothing Then prima()
                            a200._bn_importOrdine.PerformClick()
                            a200._bnEsci.PerformClick()
                        End If
                    End Sub, impostazioni:={"//NEW_ORDINI_I_Ordini_Old_visible", "SI"})
        ' The line's name read from A200's grid, or Nothing if A200 never opened.
        Return articolo
    End Function

    ''' <summary>
    ''' Job 15, old orders (A200, from A190's old-orders button, shown with its setting on): the
    ''' old order in preparation clicked shows its lines and is imported as a new order for its
    ''' supplier, its lines staged and brought in, in one committed transaction.
    ''' </summary>
    <Fact>
    Public Sub OrdiniVecchi_Importazione()
        Dim articolo As String = ImportaOrdineVecchio()
        Assert.Equal({"Importazione Ordine Effettuata!"}, _messaggi.ToArray())
        Assert.Equal("PANE 1KG", articolo)
        ' Last() because the old order's lines may be read more than once. The last read must be
        ' for OLD…5.
        Assert.Equal("""OLD0000000000005""", Valore(Chiamate("SP_NEW_ORDINI_ORDINI_OLD_SELECT_RIGHE").Last(), "@codOrdine"))
        ' Last() skips the insert made by NuovoOrdine. The import's header is the later insert, of
        ' type 1 for F002.
        Dim ordine As String = Chiamate("SP_NEW_ORDINI_INSERT_ORDINE").Last()
        Assert.Equal("""F002""", Valore(ordine, "@codFornitore"))
        Assert.Equal("1", Valore(ordine, "@tipoOrdine"))
        Dim riga As String = Chiamate("SP_NEW_ORDINI_POPOLA_TABELLA_FOR_IMPORT").Single()
        Assert.Equal("""B77""", Valore(riga, "@codArtFornitore"))
        ' The single staged line keeps the old order's quantity 6 and supplier code B77, under the
        ' new order's code.
        Assert.Equal("6.000000000", Valore(riga, "@qta"))
        Assert.Equal("""ORD0000000000012""", Valore(riga, "@codOrdine"))
        Dim importazione As String = Chiamate("SP_NEW_ORDINI_IMPORT_INSERT_PRODOTTI_IN_ORDINE").Single()
        Assert.Equal("""ORD0000000000012""", Valore(importazione, "@codOrdine"))
        ' The header, the staging and the import of the lines must share one transaction, and it
        ' must be committed.
        Dim transazione As String = TransazioneDi(importazione)
        Assert.Contains(transazione & ",", ordine)
        Assert.Contains(transazione & ",", riga)
        Assert.Contains(Chiamate("commit"), Function(c) c.Contains(transazione & "}"))
    End Sub

    ''' <summary>
    ''' Job 15, old orders (A200): when the new order's header is not created (its insert gives a
    ''' false outcome) the import says so and stops: no line is staged or brought in, nothing is
    ''' committed and no success is shown.
    ''' </summary>
    <Fact>
    Public Sub OrdiniVecchi_TestataNonCreata_NienteImportato()
        ' The header insert now answers false. Since NuovoOrdine's insert already succeeded, only
        ' the import's header fails.
        ImportaOrdineVecchio(Sub() ScriviRisposte("SP_NEW_ORDINI_INSERT_ORDINE", "{""output"":{""@esito"":false}}"))
        ' The failure message must be the only one; the import's success must not be shown.
        Assert.Equal({"Creazione Nuovo Ordine Non Riuscita!"}, _messaggi.ToArray())
        Assert.Empty(Chiamate("SP_NEW_ORDINI_POPOLA_TABELLA_FOR_IMPORT"))
        Assert.Empty(Chiamate("SP_NEW_ORDINI_IMPORT_INSERT_PRODOTTI_IN_ORDINE"))
        ' Last() is the failed header insert, whose transaction must not be committed.
        Dim transazione As String = TransazioneDi(Chiamate("SP_NEW_ORDINI_INSERT_ORDINE").Last())
        Assert.DoesNotContain(Chiamate("commit"), Function(c) c.Contains(transazione & "}"))
    End Sub

    ''' <summary>The answers A190 and A201_New_Ordini_ScaricoProdotti need to receive PANIFICIO's order 11, its three lines arrived, and unload it, with those given.</summary>
    Private Sub AvviaScarico(ParamArray altre As String())
        ' Order 11 is "IN ARRIVO" for F002 and not yet fulfilled. Its three arrived lines are 6
        ' PANE 1KG (key 31), 4 FOCACCIA (32) and 10 GRISSINI (33). By default each line update
        ' answers @qta 6 and true.
        AvviaOrdini({"SP_NEW_ORDINI_SELECT_TIPO_ORDINE@codOrdine=ORD0000000000011", "{""results"":[{""columns"":[""ID:tinyint"",""TIPO""],""rows"":[[2,""IN ARRIVO""]]}],""output"":{""@default"":2}}",
                     "SP_NEW_ORDINI_SELECT_NUMERO_ORDINE_BY_FORNITORE", "{""results"":[{""columns"":[""CODORDINE"",""CODFORNITORE"",""NUMEROORDINE:int""],""rows"":[[""ORD0000000000011"",""F002"",11]]}]}",
                     "SP_NEW_ORDINI_ABILITA_IMPORTEXPORT", "{""output"":{""@esito"":false}}",
                     "SP_NEW_ORDINI_CHECK_ORDINE_EVASO", "{""output"":{""@result"":false,""@dataEvasione"":""""}}",
                     "SP_SELECT_CLIENTI", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""CLI001"",""BAR SPORT""]]}]}",
                     "SP_NEW_ORDINI_CHECK_CLIENTE_IN_ORDINE", "{""output"":{""@result"":1}}",
                     "SP_NEW_ORDINI_SCARICHI_SELECT", "{""results"":[{""columns"":[""codProdottoFornitore"",""descrizione"",""qtaArr:decimal(18,9)"",""qtaVenduta:decimal(18,9)"",""udm"",""prezzo:decimal(18,9)"",""giacenza"",""kg:decimal(18,9)"",""univoco"",""codordine"",""codProdotto""]," &
                         """rows"":[[""B77"",""PANE 1KG"",6,0,""PZ"",1.50,""4"",0,""31"",""ORD0000000000011"",""A001""],[""B78"",""FOCACCIA"",4,0,""PZ"",2,""0"",0,""32"",""ORD0000000000011"",""A002""]," &
                         "[""B79"",""GRISSINI"",10,0,""PZ"",1,""0"",0,""33"",""ORD0000000000011"",""A003""]]}],""output"":{""@totaleKG"":0,""@qta"":0}}",
                     "SP_NEW_ORDINI_SCARICHI_GEST_RIGA", "{""output"":{""@totaleKG"":0,""@qta"":6,""@esito"":true}}"}.Concat(altre).ToArray())
    End Sub

    ''' <summary>
    ''' Runs the program to A190 (H02), receives PANIFICIO's order 11 with "generate sale" ticked,
    ''' hands the A201_New_Ordini_ScaricoProdotti that opens to 'azione' and declines a second one;
    ''' returns whether A190 and the main window take clicks then.
    ''' </summary>
    Private Function RiceviConVendita(ByVal azione As Action(Of A201_New_Ordini_ScaricoProdotti)) As Boolean()
        ' abilitate is read right after 'ricevi' returns, once the unload and any receipt work it
        ' started are over.
        Dim abilitate As Boolean() = Nothing
        Programma(Function(principale, n)
                      Percorso(principale, A010_Principale.StatiPanDin.DOCUMENTI, "H02")
                      Dim a190 As A190_New_Ordini = Schermo(Of A190_New_Ordini)()
                      a190._dgv_fornitori.CurrentCell = a190._dgv_fornitori.Rows(1).Cells("CODFORNITORE")
                      Chiama(a190, "_dgv_griglie_CellMouseUp", a190._dgv_fornitori, New DataGridViewCellMouseEventArgs(0, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                      ' Both the supplier and its order 11 are picked by mouse-up before
                      ' receiving. The receive needs them chosen.
                      a190._dgv_numero.CurrentCell = a190._dgv_numero.Rows(0).Cells("NUMEROORDINE")
                      Chiama(a190, "_dgv_griglie_CellMouseUp", a190._dgv_numero, New DataGridViewCellMouseEventArgs(a190._dgv_numero.CurrentCell.ColumnIndex, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                      ' With "generate sale" ticked, receiving opens the unload screen.
                      a190._chkGeneraVendita.Checked = True
                      a190._bn_ricevi.PerformClick()
                      abilitate = {a190.Enabled, principale.Enabled}
                      Return False
                  End Function,
                  Sub(f)
                      ' Only the unload screen goes to the action. risposta cancels any "Si
                      ' desidera generare" question, so no second unload opens.
                      If TypeOf f Is A201_New_Ordini_ScaricoProdotti Then azione(CType(f, A201_New_Ordini_ScaricoProdotti))
                  End Sub, impostazioni:={"//NEW_ORDINI_AbilitaVendita", "True"}, risposta:=Function(testo) If(testo.StartsWith("Si desidera generare"), DialogResult.Cancel, CType(Nothing, DialogResult?)))
        Return abilitate
    End Function

    ''' <summary>
    ''' Job 15, an arrived order unloaded into a sale (A201_New_Ordini_ScaricoProdotti, from A190's
    ''' receive button with "generate sale" ticked): the order is received, the focus leaving the
    ''' empty customer box asks nothing, the customer of the order chosen loads its lines, the first
    ''' two clicked take each its own arrived quantity, and the unload rings them up on the main
    ''' window's receipt for that customer, prints it and closes each order line with the receipt's
    ''' code; A190 and the main window take clicks again.
    ''' </summary>
    <Fact>
    Public Sub ScaricoInVendita_ScontrinoERigheChiuse()
        Installa()
        Guardian._HandycapProgramma = False
        ' The order's received lines give only A001, 6, key 31. So only one sale line and one
        ' closed line follow, even though two rows are clicked. The bill 4997 answers only for
        ' that @idConto. TrimEnd drops the table's closing brace so the output section can be
        ' added inside the same object, which the final }} closes again.
        AvviaScarico("SP_NEW_ORDINI_SCARICHI_SELECT_BY_ORDINE_RICEVUTO", "{""results"":[{""columns"":[""CODPRODOTTO"",""QUANTITA:decimal(18,9)"",""UNIVOCO:bigint""],""rows"":[[""A001"",6,31]]}]}",
                     "SP_NEW_ORDINI_SCARICHI_CHIUDI_RIGA", "{""output"":{""@esito"":true}}",
                     "SP_GET_ARTICOLO_FOR_SCONTRINO", "{""results"":[{""columns"":[""CODARTICOLO:nchar(16)"",""GIACENZA:nvarchar(100)"",""DESCRIZIONE:nvarchar(200)"",""CONFEZIONE:bit"",""EURO:decimal(18,9)"",""VAR:decimal(18,9)""," &
                         """VENDITALIBERA:bit"",""ISRALRETOR:bit"",""RICHIEDIQUANTITA:bit""],""rows"":[[""A001"",""10"",""00000000000000000000PANE 1KG"",false,1.50,0,false,false,false]]}]}",
                     "SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO", "{""output"":{""@isInBoundle"":false}}",
                     "SP_CHECK_CODARTICOLO_EDICOLA", "{""output"":{""@isNotEdicola"":true}}",
                     "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", "{""output"":{""@isEsente"":false}}",
                     "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO", "{""output"":{""@scartoAvvenuto"":false}}",
                     "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}",
                     "SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}",
                     "SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""CON""}}",
                     "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}",
                     "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                     "SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}",
                     "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Tabella("INORDINE:bit|NONINAUTOMATICO:bit|DENOMINAZIONE|COGNOME|NOME|VIA|CODICECOMUNE|TELEFONO|CODICEPAGAMENTO|FAX|NUMEROCELLULARE|INDIRIZZOMAIL|CODICEFISCALE|PIVA|NOMEBREVE|WEB|" &
                         "SCONTO:decimal(18,2)|MAGGIORAZIONE:decimal(18,2)|ALIQSCONTO:decimal(18,2)|ALIQMAGGIORAZIONE:decimal(18,2)|TIPOLOGIECLIENTI|NOTE|DATADINASCITA|VARIAZIONESUESENTI:bit",
                         "false,false,""BAR SPORT"","""","""",""VIA ROMA 1"",""H501"","""",""CON"","""","""","""","""",""01234567897"",""BAR"","""",0,0,0,0,""BAR"","""",null,false"),
                     "SP_LEGGI_CONTO@idConto=4997", Tabella("ID:bigint|CODARTICOLO:nchar(16)|GIACENZA:nvarchar(100)|DESCRIZIONE:nvarchar(1000)|CONFEZIONE:bit|QUANTITA:decimal(18,9)|EURO:decimal(18,9)|VAR:decimal(18,9)|ISRALRETOR:bit|C9:int|C10:int|C11:int|" &
                         "IDRIGA:bigint|CODLISTINO:nchar(2)|ESAUSTIVITA:bit|EROGATI:decimal(18,9)|C16:int|C17:int|C18:int", "1,""A001"",""10"",""100000000000000000000PANE 1KG"",false,6,1.50,0,false,null,null,null,1,""L1"",false,0,null,null,null").TrimEnd("}"c) &
                         ",""output"":{""@acconto"":0,""@codCliente"":"""",""@nomeAcconto"":""""}}")
        ' The command folder under the install root, with a trailing separator. Its backslashes
        ' are doubled below because JSON escapes them.
        Dim comandi As String = IO.Path.Combine(_radice, "FPMate", "Comandi") & IO.Path.DirectorySeparatorChar
        ' The printer's receipt data: 6 × 1.50 = 9.00, paid 9.00 in cash, as a final receipt.
        ScriviRisposte("SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", Tabella("PORTA:int|MISURATORE:nvarchar(50)|BAUD:int|PARITA:nvarchar(5)|DATO:int|STOP:int|FLUSSO:int|PERCORSO:nvarchar(200)|RULLO:int|DISPLAYSIZE:int|DISPLAYRIGHE:int|" &
                       "VARIAZIONESUTOT:decimal(18,2)|TOTALESCONTRINO:decimal(18,2)|PAGTICKET:decimal(18,2)|PAGCREDITO:decimal(18,2)|PAGCONTANTE:decimal(18,2)|RESTOTICKET:decimal(18,2)|SCONTRINOFINALE:bit|ANNULLORESO:nvarchar(50)|REPARTO:int|" &
                       "DESCRIZIONE:nvarchar(1000)|PREZZO:decimal(18,2)|QUANTITA:decimal(18,3)|PRZQTA:decimal(18,2)|IVA:decimal(18,2)|VALORESCOMAG:decimal(18,2)|NONFISCALE:bit",
                       "1,""EPSON FPMATE"",9600,""0"",8,1,0,""" & comandi.Replace("\", "\\") & """,0,20,2,0,9.00,0,0,9.00,0,true,"""",1,""100000000000000000000PANE 1KG"",1.50,6,9.00,10,0,false").TrimEnd("}"c) &
                       ",""output"":{""@ultimoScontrinoSet"":true}}")
        Stampante()
        Dim vociIntere As Boolean
        Dim abilitate As Boolean() = RiceviConVendita(
            Sub(a201)
                ' The check is taken before any change: the item height must fit the box's font,
                ' so names are not cut.
                vociIntere = a201._cmb_cliente.ItemHeight >= a201._cmb_cliente.Font.Height
                ' The focus leaves the customer box, as a click on a row does: no question
                a201._dgv_righe.Focus()
                ' Index 1 is BAR SPORT (CLI001), which loads the order's lines for that customer.
                a201._cmb_cliente.SelectedIndex = 1
                ' Rows 0 and 1 get a content click on column 0. Each row sends its own arrived
                ' quantity (6, then 4), even though every answer gives @qta 6.
                For r As Integer = 0 To 1
                    a201._dgv_righe.CurrentCell = a201._dgv_righe.Rows(r).Cells("selezionato")
                    Chiama(a201, "_dgv_righe_CellContentClick", a201._dgv_righe, New DataGridViewCellEventArgs(0, r))
                Next
                ' The unload rings up the sale, prints it and closes the received line with the
                ' receipt code RET…42.
                a201._bnScarico.PerformClick()
            End Sub)
        ' Exactly two messages are expected during the whole run.
        Assert.Equal(2, _messaggi.Count)
        ' the customer list's items are as high as the font the screen's size gave the box, so their names show
        Assert.True(vociIntere)
        ' A190 and the main window take clicks again once the receipt's progress dialog is over
        Assert.Equal({True, True}, abilitate)
        Dim righe As String() = Chiamate("SP_NEW_ORDINI_SCARICHI_GEST_RIGA")
        ' Only the two clicked rows are updated, in click order, by their keys.
        Assert.Equal({"""31""", """32"""}, righe.Select(Function(c) Valore(c, "@univoco")))
        Assert.Equal({6D, 4D}, righe.Select(Function(c) CDec(Val(Valore(c, "@qtamodificata")))))
        Assert.Equal("""A001""", Valore(Chiamate("SP_SCRIVI_CONTO").Single(), "@codarticolo"))
        ' The customer chosen must be put on bill 4997, the same bill that is then closed as a
        ' receipt.
        Assert.Contains(Chiamate("SP_INSERT_CLIENTE_IN_SCONTRINO"), Function(c) Valore(c, "@idconto") = "4997" AndAlso Valore(c, "@codcliente") = """CLI001""")
        Assert.Equal("4997", Valore(Chiamate("SP_NEWCHIUSURASCONTRINO_INSERT_SCONTRINO").Single(), "@idConto"))
        Dim chiusa As String = Chiamate("SP_NEW_ORDINI_SCARICHI_CHIUDI_RIGA").Single()
        Assert.Equal("31", Valore(chiusa, "@univoco"))
        Assert.Equal("""RET0000000000042""", Valore(chiusa, "@codiceScontrino"))
        ' The printer's journal is read up to 100 times, 100 ms apart (about 10 seconds), until it
        ' holds printRecTotal. The item line is checked only after that.
        Dim giornale As String = IO.Path.Combine(_radice, "fpmate.jsonl"), ricevuto As String = ""
        For i As Integer = 1 To 100
            If IO.File.Exists(giornale) Then ricevuto = IO.File.ReadAllText(giornale)
            If ricevuto.Contains("printRecTotal") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The item shows quantity 6,000 and price 1,50 with comma decimals.
        Assert.Contains("printRecItem|1|PANE 1KG|6,000|1,50", ricevuto)
    End Sub

    ''' <summary>
    ''' Job 15, the unload into a sale (A201_New_Ordini_ScaricoProdotti): "select all" gives each
    ''' line its arrived quantity through the database; the line whose quantity it refuses keeps
    ''' its own, 0, not the quantity of the line before it.
    ''' </summary>
    <Fact>
    Public Sub ScaricoInVendita_SelezionaTutto_RigaRifiutataTieneLaSuaQuantita()
        ' The line update for key 32 answers false. The other lines keep the default answer, true
        ' with @qta 6.
        AvviaScarico("SP_NEW_ORDINI_SCARICHI_GEST_RIGA@univoco=32", "{""output"":{""@totaleKG"":0,""@qta"":6,""@esito"":false}}",
                     "SP_NEW_ORDINI_SCARICHI_DELETE_RIGHE", "{""output"":{""@esito"":true}}")
        Dim quantita As Decimal() = Nothing
        RiceviConVendita(Sub(a201)
                             ' Ticking "select all" updates every line through the database, in
                             ' row order.
                             a201._chkSelectALL.Checked = True
                             ' The quantities are read from the grid right after the select-all,
                             ' before exiting.
                             quantita = a201._dgv_righe.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDec(r.Cells("qtaVenduta").Value)).ToArray()
                             a201._bnEsci.PerformClick()
                         End Sub)
        ' Each call sends that line's own arrived quantity: 6, 4 and 10.
        Assert.Equal({6D, 4D, 10D}, Chiamate("SP_NEW_ORDINI_SCARICHI_GEST_RIGA").Select(Function(c) CDec(Val(Valore(c, "@qtamodificata")))))
        ' The refused line shows 0, its own value, and not the 6 of the line before it. The third
        ' line shows 10 even though the answer's @qta is 6.
        Assert.Equal({6D, 0D, 10D}, quantita)
    End Sub

End Class
