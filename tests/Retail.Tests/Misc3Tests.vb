Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Job 17, the electronic documents panel (A214_AdE_Pannello, X04 then H10), opened as the main
''' window's OPEN_ method builds it, against stubs/SqlServerStandIn on a data folder of the test's own.
''' </summary>
Public Class Misc3Tests
    Inherits Banco

    ''' <summary>
    ''' With no sending service, opening the panel lists the documents of the last month with no
    ''' filter (NN); choosing "Fatture" in the filter lists them again with @FILTRO FF, and the grid
    ''' shows the rows the database gave.
    ''' </summary>
    <Fact>
    Public Sub AdEPannello_ListaDocumenti_FiltroFatture()
        Libreria_Impostazioni._VG_ADE_serviceEnabled = False
        AvviaServer("SP_ADE_STORICO_SELECT", "{""results"":[{""columns"":[""ESITO"",""BLOCCATO:bit"",""NUMERO"",""DATA_DOCUMENTO:datetime"",""TOTALE:decimal(10,2)"",""TIPO_DOCUMENTO""," &
                    """TRASMISSIONE"",""CLIENTE"",""ESERCENTE"",""NOMEFILE"",""DATA_CREAZIONE:datetime"",""INVIATO:bit"",""TIPO_INVIO"",""DATA_INVIO:datetime"",""INVIATO_BCC:bit""," &
                    """ELIMINAZIONE_MANUALE:bit"",""DATA_ELIMINAZIONE:datetime"",""UNIVOCO""],""rows"":[" &
                    "["""",false,""15/A"",""2024-05-31 00:00:00"",24.40,""TD01"",""FPR12"",""ROSSI SPA"",""BAR CENTRALE SRL"",""IT01234567890_00042.xml"",""2024-05-31 18:30:00"",false,"""",null,false,false,null,""UNI0000000000001""]," &
                    "["""",false,""16/A"",""2024-06-01 00:00:00"",10.00,""TD01"",""FPR12"",""BIANCHI SRL"",""BAR CENTRALE SRL"",""IT01234567890_00043.xml"",""2024-06-01 09:00:00"",false,"""",null,false,false,null,""UNI0000000000002""]]}]}")
        Dim numeri As New List(Of String)
        Dim filtro As String = String.Empty
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a214 As New A214_AdE_Pannello(Nothing, Nothing, 0, 0, False)
                    a214.Show()
                    Application.DoEvents()
                    a214._cmbFiltri.SelectedIndex = 1
                    filtro = a214._cmbFiltri.Text
                    For Each r As DataGridViewRow In a214._dgv_righe.Rows
                        numeri.Add(CStr(r.Cells("NUMERO").Value))
                    Next
                    a214._bnEsci.PerformClick()
                End Using
            End Sub)
        Assert.Equal("", String.Join(" | ", messaggi))
        Assert.Equal("Fatture", filtro)
        Assert.Equal({"15/A", "16/A"}, numeri.ToArray())
        Dim liste As String() = Chiamate("SP_ADE_STORICO_SELECT")
        Assert.Equal(2, liste.Length)
        Assert.Contains("""name"":""@FILTRO"",""type"":""nchar(2)"",""out"":false,""value"":""NN", liste(0))
        Assert.Contains("""name"":""@FILTRO"",""type"":""nchar(2)"",""out"":false,""value"":""FF", liste(1))
        Assert.Contains("""name"":""@SERVICEENABLED"",""type"":""bit"",""out"":false,""value"":false", liste(1))
        Dim dalla As Date = Date.Today.AddMonths(-1)
        Assert.Contains("""name"":""@DATADALLA"",""type"":""smalldatetime"",""out"":false,""value"":""" & dalla.ToString("yyyy-MM-dd") & " 00:00:00", liste(0))
    End Sub

End Class
