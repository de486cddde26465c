Imports System.Data.SQLite
Imports System.Data.Sql
Imports System.Data.SqlClient
Partial Public Class A300_LabelSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every assignment keeps the buffer, the print document, the on-screen label and the print
    ''' area in step, so set the printer through this property rather than through the buffer.
    ''' </summary>
    Private Property _prtName() As String
        Get
            ' Returns the last name assigned, which can differ from the print document's printer
            ' if the buffer is written directly.
            Return _prtNameBUF
        End Get
        Set(ByVal value As String)
            _prtNameBUF = value
            ' An unknown printer name does not throw here; PrinterSettings.IsValid becomes false
            ' instead. An empty name selects the default printer, as .NET Framework does with "" (Mono
            ' refuses "").
            _docToPrint.PrinterSettings.PrinterName = If(_prtNameBUF = "", New Printing.PrinterSettings().PrinterName, _prtNameBUF)
            ' Shows the name exactly as it was assigned, not a name resolved from the installed
            ' printers.
            _lblStampanteSEL.Text = _prtNameBUF
            'SET PAGE SIZE
            AGGIORNA_AREA_STAMPA()
        End Set
    End Property
End Class
