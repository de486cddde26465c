Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
''' <summary>
''' Report window for the reports that the screens build themselves: the caller hands over the
''' template path, the parameters and the data set, and may ask for a PDF copy of the report.
''' Unlike ReportViewer, which picks its template and runs its own procedures from a
''' _Enumerazioni.Report value, this one shows exactly what it is given.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NuovaReportViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
            If _report IsNot Nothing Then _report.Close()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.crptViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'crptViewer
        '
        Me.crptViewer.ActiveViewIndex = -1
        Me.crptViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crptViewer.DisplayGroupTree = False
        Me.crptViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crptViewer.Location = New System.Drawing.Point(0, 0)
        Me.crptViewer.Name = "crptViewer"
        Me.crptViewer.Size = New System.Drawing.Size(698, 553)
        Me.crptViewer.TabIndex = 0
        '
        'NuovaReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 553)
        Me.Controls.Add(Me.crptViewer)
        Me.Name = "NuovaReportViewer"
        Me.Text = "ReportViewer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents crptViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer

#Region "Sheet Properties"
    Private _report As ReportDocument
    ''' <summary>
    ''' 1 is passed by the screens that keep the report in memory only; it changes nothing in how
    ''' the report is loaded or shown.
    ''' </summary>
    Private _modalita As Integer = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal modalita As Integer)
        Me.New()
        _modalita = modalita
    End Sub

    ''' <summary>
    ''' Loads the template, binds the data set and sets every parameter by name, then shows it in the
    ''' viewer. When pathPdf is not empty the report is also written there as a PDF file. Errors are
    ''' raised to the caller, which traces them.
    ''' </summary>
    Public Sub VisualizzaReport(ByVal pathReport As String, ByVal parametri() As _Strutture.ParametroReport, ByVal dati As DataSet, Optional ByVal pathPdf As String = "")
        Try
            If _report IsNot Nothing Then _report.Close()
            _report = New ReportDocument
            _report.Load(pathReport)
            If dati IsNot Nothing Then _report.SetDataSource(dati)
            If parametri IsNot Nothing Then
                For Each parametro As _Strutture.ParametroReport In parametri
                    If Not String.IsNullOrEmpty(parametro.NomeCampo) Then _report.SetParameterValue(parametro.NomeCampo, parametro.Valore)
                Next
            End If
            crptViewer.ReportSource = _report

            If Not String.IsNullOrEmpty(pathPdf) Then
                Dim cartella As String = System.IO.Path.GetDirectoryName(pathPdf)
                If cartella <> String.Empty AndAlso Not System.IO.Directory.Exists(cartella) Then System.IO.Directory.CreateDirectory(cartella)
                Dim opzioni As New ExportOptions
                Dim destinazione As New DiskFileDestinationOptions
                destinazione.DiskFileName = pathPdf
                With opzioni
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .DestinationOptions = destinazione
                    .ExportFormatOptions = New PdfRtfWordFormatOptions
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                End With
                _report.Export(opzioni)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
