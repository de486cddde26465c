' Prints an array of text lines on a named system printer in one font: the constructor stores the
' printer, font and lines, Stampa starts the job, and the PrintPage handler draws the lines top to
' bottom; Dispose releases the font and the document.
Imports System.Drawing.Printing

Public NotInheritable Class StampanteSistema
    Implements IDisposable
    Private WithEvents _docToPrint As PrintDocument
    Private _fontStampa As Font
    Private _matriceStringhe() As String

    Public Sub New(nomeStampanteSistema As String, fontDiStampaName As String, fontDiStampaSize As Single, fontDiStampaStile As FontStyle, matriceStringhe() As String)
        Try
            Me._docToPrint = New PrintDocument
            Me._docToPrint.PrinterSettings.PrinterName = nomeStampanteSistema
            Me._fontStampa = New Font(fontDiStampaName, fontDiStampaSize, fontDiStampaStile)
            Me._matriceStringhe = matriceStringhe
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Stampa()
        Try
            Me._docToPrint.Print()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' All lines are drawn on this single page, and HasMorePages is never set, so the job ends
    ''' after it.
    ''' </summary>
    Private Sub ElaboraStampaDocumento(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _docToPrint.PrintPage
        Dim puntoStampa As Point
        Dim numRigaStampata As Integer
        Dim numRiga As Integer
        Try
            puntoStampa = New Point(0, 0)
            numRigaStampata = 0
            ' An empty array gives UBound -1, so nothing is drawn.
            For numRiga = 0 To UBound(Me._matriceStringhe)
                e.Graphics.DrawString(Me._matriceStringhe(numRiga), Me._fontStampa, System.Drawing.Brushes.Black, puntoStampa)
                numRigaStampata += 1
                ' The next line sits one font height lower: with Height 20, the third line is
                ' drawn at Y 40.
                puntoStampa.Y = Me._fontStampa.Height * numRigaStampata
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Me._fontStampa IsNot Nothing Then Me._fontStampa.Dispose()
        If Me._docToPrint IsNot Nothing Then Me._docToPrint.Dispose()
    End Sub
End Class
