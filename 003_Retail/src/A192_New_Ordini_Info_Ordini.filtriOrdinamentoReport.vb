' Declares, within the partial form class, a private enum of report sort orders whose members
' carry Italian Description attributes from System.ComponentModel that name each field and
' direction.
Imports System.ComponentModel

Partial Public Class A192_New_Ordini_Info_Ordini
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Members come in pairs over the same field: each odd suffix sorts ascending (Crescente) and
    ''' the next even suffix sorts descending (Decrescente), so S01 and S02 both sort by quantity.
    ''' </summary>
    Private Enum filtriOrdinamentoReport
        <Description("Ordina in Maniera Crescente di Quantità")> S01
        <Description("Ordina in Maniera Decrescente di Quantità")> S02
        <Description("Ordina in Maniera Crescente per Codice Fornitore")> S03
        <Description("Ordina in Maniera Decrescente per Codice Fornitore")> S04
        <Description("Ordina in Maniera Crescente per Descrizione")> S05
        <Description("Ordina in Maniera Decrescente per Descrizione")> S06
        <Description("Ordina in Maniera Crescente di Imponibile Riga")> S07
        <Description("Ordina in Maniera Decrescente di Imponibile Riga")> S08
        ''' <summary>
        ''' S09 and S10 sort by the line's purchase price, unlike S17 and S18, which use the
        ''' single-unit purchase price.
        ''' </summary>
        <Description("Ordina in Maniera Crescente di Prezzo Acquisto Riga")> S09
        <Description("Ordina in Maniera Decrescente di Prezzo Acquisto Riga")> S10
        <Description("Ordina in Maniera Crescente di Unità di Misura")> S11
        <Description("Ordina in Maniera Decrescente di Unità di Misura")> S12
        <Description("Ordina in Maniera Crescente di Sconto Assoluto")> S13
        <Description("Ordina in Maniera Decrescente di Sconto Assoluto")> S14
        <Description("Ordina in Maniera Crescente di Sconto Percentuale")> S15
        <Description("Ordina in Maniera Decrescente di Sconto Percentuale")> S16
        <Description("Ordina in Maniera Crescente di Prezzo Acquisto Singolo")> S17
        <Description("Ordina in Maniera Decrescente di Prezzo Acquisto Singolo")> S18
    End Enum

End Class
