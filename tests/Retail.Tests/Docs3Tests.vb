' Drives the documents screen A135 through its invoice list and its header editing, with each
' test's stored-procedure answers served by AvviaServer and the calls read back through Chiamate.
' Each test loads the merchants as the start does, opens A135 inside Esegui and clicks the invoice
' button. It then clicks the only header row so the row's customer, totals and body load, and
' edits one header cell by passing the screen's begin-edit and end-edit handlers by name to
' Chiama. Once the screen is closed, the assertions check the messages shown, the calls recorded
' and the values read from the grid.
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Job 16 (documents): A135 opened as A010's OPEN_ method builds it, its invoice's
''' header saved, and what reached stubs/SqlServerStandIn read from its journal.
''' </summary>
Public Class Docs3Tests
    Inherits Banco

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with an empty
    ''' vending-machine list set here.
    ''' </summary>
    Public Sub New()
        ' what the start loads: no vending machine configured
        Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA = New listsOFVendingMachine
    End Sub

    ''' <summary>
    ''' Job 16, documents (A135, H01): 'FATTURA' lists the invoices (type 2); the invoice's row
    ''' clicked (its customer, totals and body rows loaded) and a new number typed in it, the header is saved
    ''' with the row's code and date for the default merchant, and the row keeps the new number.
    ''' </summary>
    <Fact>
    Public Sub Documentistica_Fattura_NumeroSalvato()
        ' The answers give one invoice header (code DOC0000000000077, number 7, date 05/02/2024)
        ' and one body row of 2 x 50 = 100. The body table's closing brace is trimmed so that an
        ' output block with empty reason fields can be appended inside the same JSON object.
        AvviaServer("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                    "SP_ALIQUOTE_SELECT", "{""results"":[{""columns"":[""CODICE:int"",""DENOMINAZIONE""],""rows"":[[26,""22%""],[27,""10%""]]}]}",
                    "SP_NEWDOCUMENTI_SELECT_INTESTAZIONI_DOCUMENTI", "{""results"":[{""columns"":[""CODICE"",""PAGATO:bit"",""NUMERO:int"",""SEZIONALE"",""GG"",""MM"",""AA:int"",""CLIENTE"",""codiceCLI"",""TIPOSEZIONALE:bit""]," &
                        """rows"":[[""DOC0000000000077"",false,7,""/A"",""05"",""02"",2024,""ROSSI MARIO"",""CLI001"",true]]}]}",
                    "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("ROSSI MARIO SRL"),
                    "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                    "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MI""}}",
                    "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                    "SP_FATTURA_NOTE_DI_CREDITO_RETURN", "{""output"":{""@numOUT"":""""}}",
                    "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_STORICO", "{""output"":{""@importoTotaleDocumento"":""122.00"",""@arrotondamento"":""0.00"",""@errCode"":0,""@importoNettoDocumento"":""100.0000""," &
                        """@variazioneMerceSuTotale"":""0.0000"",""@importoLordoDocumento"":""122.00"",""@importoPagamento"":""122.00""}}",
                    "SP_NEWDOCUMENTI_SELECT_CORPO_DOCUMENTI", Tabella("UNIVOCO:bigint|CODICE|DENOMINAZIONE|QTA:decimal(18,9)|PREZZOVENDITA:decimal(18,9)|TOTLORDO:decimal(18,9)|TOT:decimal(18,9)|SCONTO:decimal(18,9)|MAGGIORAZIONE:decimal(18,9)|ELIMINATO_LOGICO:bit",
                        "31,""A001"",""PANE 1KG"",2,50,100,100,0,0,false").TrimEnd("}"c) & ",""output"":{""@CAUSALE"":"""",""@DENCAUSALE"":""""}}",
                    "SP_NEWDOCUMENTI_UPDATE_INTESTAZIONE_DOCUMENTO", "{""output"":{""@esito"":true}}")
        ' what the start loads (mainModule.AvvioApplicazione): the merchants
        Using esercenti As New listOfEsercenti()
            ' The list loaded from SP_ESERCENTE_CARICADATI supplies merchant E01, which the save
            ' later sends as @codEsercente.
            Libreria_Impostazioni._VG_Esercenti_LISTA = esercenti._lista_
        End Using
        ' Both values are filled inside the UI lambda and checked only after Esegui returns.
        Dim numero As Object = Nothing, corpo As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a135 As New A135_Documentistica(Nothing, Nothing, 0, 0)
                    a135.Visible = True
                    ' 'FATTURA' asks for type 2 documents, which the @tipoDoc assertion below
                    ' confirms.
                    a135._bn_fattura.PerformClick()
                    Dim griglia As DataGridView = a135._dgv_intestazioni
                    ' The stubbed listing returns exactly one row.
                    Assert.Equal(1, griglia.Rows.Count)
                    ' the click on the invoice's row, then the new number typed in its cell
                    Dim riquadro As Drawing.Rectangle = griglia.GetCellDisplayRectangle(griglia.Columns("NUMERO").Index, 0, False)
                    ' The click lands 3 pixels inside the NUMERO cell's displayed rectangle, so
                    ' its hit test falls on row 0. This is what loads that row's customer, totals
                    ' and body.
                    Chiama(a135, "_dgv_intestazioni_MouseClick", griglia, New MouseEventArgs(MouseButtons.Left, 1, riquadro.X + 3, riquadro.Y + 3, 0))
                    ' The body's visible cells are joined by their formatted values. The expected
                    ' "A001 PANE 1KG 2 50 100 100 0 0" leaves out UNIVOCO 31, so that column is
                    ' hidden.
                    corpo = String.Join(" ", From c As DataGridViewCell In a135._dgv_corpo.Rows(0).Cells Where c.Visible Select CStr(c.FormattedValue))
                    griglia.CurrentCell = griglia("NUMERO", 0)
                    ' Begin edit, then the value set, then end edit reproduce the user typing in
                    ' the cell. The end-edit handler is where the header gets saved.
                    Chiama(a135, "CellbeginEditIntestazioni", griglia, New DataGridViewCellCancelEventArgs(griglia.CurrentCell.ColumnIndex, 0))
                    griglia.CurrentCell.Value = 9
                    Chiama(a135, "CellEndEditIntestazioni", griglia, New DataGridViewCellEventArgs(griglia.CurrentCell.ColumnIndex, 0))
                    ' The cell is read before the screen closes, to see whether the row kept the
                    ' typed value.
                    numero = griglia("NUMERO", 0).Value
                    a135._bnEsci.PerformClick()
                End Using
            End Sub)
        ' The messages are joined so that a failure prints all of them; an empty string means none
        ' was shown.
        Assert.Equal("", String.Join(" | ", messaggi))
        ' The listing can be queried more than once, so only the last call is checked.
        Assert.Contains("""name"":""@tipoDoc"",""type"":""tinyint"",""out"":false,""value"":2", Chiamate("SP_NEWDOCUMENTI_SELECT_INTESTAZIONI_DOCUMENTI").Last())
        ' Single also asserts that the header was saved exactly once.
        Dim salvataggio As String = Chiamate("SP_NEWDOCUMENTI_UPDATE_INTESTAZIONE_DOCUMENTO").Single()
        Assert.Contains("""name"":""@codDoc"",""type"":""nchar(16)"",""out"":false,""value"":""DOC0000000000077", salvataggio)
        Assert.Contains("""name"":""@tipoDoc"",""type"":""tinyint"",""out"":false,""value"":2", salvataggio)
        Assert.Contains("""name"":""@numero"",""type"":""int"",""out"":false,""value"":9", salvataggio)
        ' The row's day "05" goes out as the int 5.
        Assert.Contains("""name"":""@gg"",""type"":""int"",""out"":false,""value"":5", salvataggio)
        Assert.Contains("""name"":""@aa"",""type"":""int"",""out"":false,""value"":2024", salvataggio)
        Assert.Contains("""name"":""@codEsercente"",""type"":""nchar(16)"",""out"":false,""value"":""E01", salvataggio)
        ' The row keeps the new number 9 after the save.
        Assert.Equal(9, CInt(numero))
        Assert.Equal("A001 PANE 1KG 2 50 100 100 0 0", corpo)
    End Sub

    ''' <summary>
    ''' Job 16, documents (A135, H01): day 30 typed in a February invoice's header is refused
    ''' (GIORNI NON CORRETTI), nothing is saved and the row keeps its date.
    ''' </summary>
    <Fact>
    Public Sub Documentistica_Fattura_GiornoOltreIlMeseRifiutato()
        ' These are the same answers as in the previous test, so only the edited cell differs.
        AvviaServer("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                    "SP_ALIQUOTE_SELECT", "{""results"":[{""columns"":[""CODICE:int"",""DENOMINAZIONE""],""rows"":[[26,""22%""],[27,""10%""]]}]}",
                    "SP_NEWDOCUMENTI_SELECT_INTESTAZIONI_DOCUMENTI", "{""results"":[{""columns"":[""CODICE"",""PAGATO:bit"",""NUMERO:int"",""SEZIONALE"",""GG"",""MM"",""AA:int"",""CLIENTE"",""codiceCLI"",""TIPOSEZIONALE:bit""]," &
                        """rows"":[[""DOC0000000000077"",false,7,""/A"",""05"",""02"",2024,""ROSSI MARIO"",""CLI001"",true]]}]}",
                    "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("ROSSI MARIO SRL"),
                    "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MILANO""}}",
                    "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""MI""}}",
                    "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                    "SP_FATTURA_NOTE_DI_CREDITO_RETURN", "{""output"":{""@numOUT"":""""}}",
                    "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_STORICO", "{""output"":{""@importoTotaleDocumento"":""122.00"",""@arrotondamento"":""0.00"",""@errCode"":0,""@importoNettoDocumento"":""100.0000""," &
                        """@variazioneMerceSuTotale"":""0.0000"",""@importoLordoDocumento"":""122.00"",""@importoPagamento"":""122.00""}}",
                    "SP_NEWDOCUMENTI_SELECT_CORPO_DOCUMENTI", Tabella("UNIVOCO:bigint|CODICE|DENOMINAZIONE|QTA:decimal(18,9)|PREZZOVENDITA:decimal(18,9)|TOTLORDO:decimal(18,9)|TOT:decimal(18,9)|SCONTO:decimal(18,9)|MAGGIORAZIONE:decimal(18,9)|ELIMINATO_LOGICO:bit",
                        "31,""A001"",""PANE 1KG"",2,50,100,100,0,0,false").TrimEnd("}"c) & ",""output"":{""@CAUSALE"":"""",""@DENCAUSALE"":""""}}",
                    "SP_NEWDOCUMENTI_UPDATE_INTESTAZIONE_DOCUMENTO", "{""output"":{""@esito"":true}}")
        Using esercenti As New listOfEsercenti()
            Libreria_Impostazioni._VG_Esercenti_LISTA = esercenti._lista_
        End Using
        Dim giorno As Object = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a135 As New A135_Documentistica(Nothing, Nothing, 0, 0)
                    a135.Visible = True
                    a135._bn_fattura.PerformClick()
                    Dim griglia As DataGridView = a135._dgv_intestazioni
                    ' the click on the invoice's row, then day 30 typed in its cell
                    Dim riquadro As Drawing.Rectangle = griglia.GetCellDisplayRectangle(griglia.Columns("GG").Index, 0, False)
                    ' This time the click lands inside the GG cell of row 0.
                    Chiama(a135, "_dgv_intestazioni_MouseClick", griglia, New MouseEventArgs(MouseButtons.Left, 1, riquadro.X + 3, riquadro.Y + 3, 0))
                    griglia.CurrentCell = griglia("GG", 0)
                    Chiama(a135, "CellbeginEditIntestazioni", griglia, New DataGridViewCellCancelEventArgs(griglia.CurrentCell.ColumnIndex, 0))
                    ' The row's month is "02" and February 2024 has only 29 days, so day 30 must
                    ' be refused.
                    griglia.CurrentCell.Value = "30"
                    Chiama(a135, "CellEndEditIntestazioni", griglia, New DataGridViewCellEventArgs(griglia.CurrentCell.ColumnIndex, 0))
                    ' The day is read after end edit to see whether the row went back to its date.
                    giorno = griglia("GG", 0).Value
                    a135._bnEsci.PerformClick()
                End Using
            End Sub)
        ' The refusal is the only message shown.
        Assert.Equal("GIORNI NON CORRETTI", String.Join(" | ", messaggi))
        ' No update call means the refused day never reached the database.
        Assert.Empty(Chiamate("SP_NEWDOCUMENTI_UPDATE_INTESTAZIONE_DOCUMENTO"))
        ' The row keeps its original "05".
        Assert.Equal("05", CStr(giorno))
    End Sub

End Class
