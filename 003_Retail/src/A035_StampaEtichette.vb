' Keeps a code and an optional description and shows them in a preview label, then prints them as
' labels. RigheEtichetta builds the lines for both the preview and the printed page, so the two
' always show the same text. The constructor and the DESCRIZIONE setter both refresh the preview.
' The print button sets a copy counter, and StampaPagina counts it down, asking for another page
' while it stays above zero. Closing the form disposes the rescaling helper.
Imports System.Drawing.Printing

''' <summary>
''' Label printing for an article or a pack (from A030 and A027): each label carries the code and,
''' when the caller set DESCRIZIONE, the description (with supplier code and price as A030 builds
''' it). "Stampa" prints the chosen number of copies on the default printer, one label per page.
''' </summary>
Public Class A035_StampaEtichette

#Region "DICHIARAZIONI"
    Private Const NOMEFORM As String = "A035_StampaEtichette"
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _codice As String = ""
    Private _descrizione As String = ""
    Private _copieDaStampare As Integer = 0
#End Region

#Region "INIT"
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codice As String)
        Try
            InitializeComponent()
            ' If(codice, "") turns Nothing into an empty string so Trim cannot throw; an empty
            ' code is later refused by the print button.
            _codice = If(codice, "").Trim
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' Without a container the offsets are zeroed, so the rescaling below adds no MDI
                ' title or border shift.
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, Me.Width, Me.Height)
            ' Until DESCRIZIONE is set, the preview shows the code alone.
            AggiornaAnteprima()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "PROPRIETA'"
    Public Property DESCRIZIONE() As String
        Get
            Return _descrizione
        End Get
        Set(ByVal value As String)
            _descrizione = If(value, "").Trim
            AggiornaAnteprima()
        End Set
    End Property

    ''' <summary>The lines of one label: the description (when there is one), then the code.</summary>
    Public ReadOnly Property RigheEtichetta() As String()
        Get
            ' For example, code "A1" with no description gives the single line "A1"; description
            ' "X" gives "X" followed by "A1".
            If _descrizione = "" Then Return New String() {_codice}
            Return New String() {_descrizione, _codice}
        End Get
    End Property
#End Region

#Region "METODI"
    Private Sub AggiornaAnteprima()
        _lblAnteprima.Text = String.Join(vbCrLf, RigheEtichetta)
    End Sub

    Private Sub StampaPagina(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Using carattere As New Font("DejaVu Sans Mono", 10, FontStyle.Bold)
            ' The lines are joined with vbCrLf, so DrawString stacks them from the top-left corner
            ' of the page margins.
            e.Graphics.DrawString(String.Join(vbCrLf, RigheEtichetta), carattere, Brushes.Black, e.MarginBounds.Location)
        End Using
        ' Each PrintPage call prints one copy: with 3 copies the counter goes 3→2 and 2→1, both
        ' asking for more pages, then 1→0, which stops after three pages.
        _copieDaStampare -= 1
        e.HasMorePages = _copieDaStampare > 0
    End Sub
#End Region

#Region "EVENTI"
    Private Sub _btnStampa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnStampa.Click
        Try
            If _codice = "" Then
                Msg.Info("Nessun codice da stampare", True, 0)
                Exit Sub
            End If
            ' The counter must be set before Print, because StampaPagina counts down from it.
            _copieDaStampare = CInt(_nudCopie.Value)
            Using documento As New PrintDocument
                documento.DocumentName = "Etichette " & _codice
                AddHandler documento.PrintPage, AddressOf StampaPagina
                documento.Print()
            End Using
            ' The form closes only after Print returns without an exception; on an error it stays
            ' open after the message.
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The helper is released only once, because the field is set to Nothing afterwards.
            If Not IsNothing(_CLSrescaleForm) Then _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAnnulla.Click
        Me.Close()
    End Sub
#End Region

End Class
