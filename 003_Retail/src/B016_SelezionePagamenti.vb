' Shows one button per payment type read from the database and hands the clicked code back to the
' caller. The constructor stores the bill's current code before building the buttons, because each
' button's colour is decided by comparing its code with that stored value. LeggiPagamenti fills a
' table through a stored procedure, and CaricaPagamenti turns each row into a button. A click
' writes the button's Tag into the caller and closes the form. Closing also disposes the rescaler.
Imports System.Data.SqlClient

''' <summary>
''' Choice of the payment type of the bill before closing it. The types come from
''' SP_SELECT_TIPOLOGIEPAGAMENTI, one button each, the bill's present one highlighted; the one
''' clicked goes to the receipt (A012_Scontrino.CodicePagamento) and the dialog closes. Annulla
''' leaves the bill's payment as it was.
''' </summary>
Public Class B016_SelezionePagamenti

#Region "DICHIARAZIONI"
    Private Const NOMEFORM As String = "B016_SelezionePagamenti"
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Private _codicePagamento As String = ""
#End Region

#Region "INIT"
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codicePagamento As String)
        Try
            InitializeComponent()
            ' Trimmed because codes read from rows are trimmed too, so " 01" still matches "01"
            ' when buttons are coloured.
            _codicePagamento = If(codicePagamento, "").Trim
            ' Runs before the caller and MDI fields are set. A load failure is reported inside
            ' LeggiPagamenti, and whatever the table then holds is still turned into buttons.
            CaricaPagamenti(LeggiPagamenti())
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' Without an MDI parent the offsets are zeroed, so the rescaler adds nothing to
                ' the title height or border width.
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, Me.Width, Me.Height)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "METODI"
    Private Function LeggiPagamenti() As DataTable
        Dim risultato As New DataTable("PAGAMENTI")
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_SELECT_TIPOLOGIEPAGAMENTI", New SqlParameter() {}, risultato)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Runs on success and on failure, so the connection is released before the table is
            ' returned.
            GestioneDB.KillConn(cn)
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' One button per row: the code in column CODICE (or the first one), the text in
    ''' DENOMINAZIONE (or the second one).
    ''' </summary>
    Public Sub CaricaPagamenti(ByVal pagamenti As DataTable)
        _panPagamenti.Controls.Clear()
        For Each riga As DataRow In pagamenti.Rows
            Dim codice As String = CStr(IIf(pagamenti.Columns.Contains("CODICE"), riga("CODICE"), riga(0))).Trim
            ' With a one-column table, Math.Min(1, 0) picks column 0, so the button text repeats
            ' the code.
            Dim testo As String = CStr(IIf(pagamenti.Columns.Contains("DENOMINAZIONE"), riga("DENOMINAZIONE"), riga(Math.Min(1, pagamenti.Columns.Count - 1)))).Trim
            Dim pulsante As New Button
            pulsante.Name = "_btnPag_" & codice
            pulsante.Text = testo
            pulsante.Tag = codice
            pulsante.Size = New Size(190, 50)
            pulsante.ForeColor = Color.Black
            ' Only an exact match with the stored code turns Gold; every other button stays
            ' WhiteSmoke.
            pulsante.BackColor = IIf(codice = _codicePagamento, Color.Gold, Color.WhiteSmoke)
            AddHandler pulsante.Click, AddressOf Pagamento_Click
            _panPagamenti.Controls.Add(pulsante)
        Next
    End Sub
#End Region

#Region "EVENTI"
    Private Sub Pagamento_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Tag holds the trimmed code set when the button was built.
            _codicePagamento = CStr(CType(sender, Control).Tag)
            ' _chiamante is typed Object, so CodicePagamento is resolved at run time. A caller
            ' without it throws, the Catch shows the error, and Close is skipped, so the form
            ' stays open.
            If Not IsNothing(_chiamante) Then _chiamante.CodicePagamento = _codicePagamento
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Disposed once and set to Nothing, so a second close event finds nothing to dispose.
            If Not IsNothing(_CLSrescaleForm) Then _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAnnulla.Click
        ' Closes without writing to the caller, so the bill keeps its payment code.
        Me.Close()
    End Sub
#End Region

End Class
