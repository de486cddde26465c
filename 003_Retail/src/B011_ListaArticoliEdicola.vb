' Looks up newsstand articles through a stored procedure, shows them in a list box and hands back
' the code the user confirms. The constructor stores the price list and the starting filter, then
' calls Cerca, which fills a DataTable and passes it to CaricaArticoli. CaricaArticoli rebuilds
' the visible list together with _codici, a list of codes kept at the same indexes, so a selected
' row maps straight to its code. Confirming copies that code to _codiceArticolo and closes the
' form, while the search button runs Cerca again with the edited filter.
Imports System.Data.SqlClient

''' <summary>
''' Pick list of newsstand articles, opened by the receipt when a newsstand code is not found. The
''' filter starts from the code typed; the articles come from
''' SP_GET_ARTICOLO_FOR_SCONTRINO_FOR_EDICOLA (not exact match, in the given price list). The article
''' confirmed is left in CodiceArticolo, empty when none was chosen.
''' </summary>
Public Class B011_ListaArticoliEdicola

#Region "DICHIARAZIONI"
    Private Const NOMEFORM As String = "B011_ListaArticoliEdicola"
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Set once in the constructor and sent with every search, including the ones started from the
    ''' search button.
    ''' </summary>
    Private _codiceListino As String = ""
    ''' <summary>
    ''' Index i holds the code of list item i, and both lists are cleared and filled together in
    ''' CaricaArticoli.
    ''' </summary>
    Private _codici As New List(Of String)
    Private _codiceArticolo As String = ""
#End Region

#Region "INIT"
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal filtro As String, ByVal codiceListino As String)
        Try
            InitializeComponent()
            ' The price list and the filter must be set before Cerca runs at the end of the
            ' constructor, because Cerca reads both.
            _codiceListino = codiceListino
            _txtFiltro.Text = filtro
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, Me.Width, Me.Height)
            Cerca()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "PROPRIETA'"
    Public ReadOnly Property CodiceArticolo() As String
        Get
            Return _codiceArticolo
        End Get
    End Property
#End Region

#Region "METODI"
    Private Sub Cerca()
        Dim articoli As New DataTable("ARTICOLI")
        ' Created outside the Try so that the Finally block can close it whether or not opening
        ' the connection or filling the table fails.
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim pars(2) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@codarticolo", _txtFiltro.Text.Trim, SqlDbType.NChar, 16)
            pars(1) = GestioneDB.GetPar__IN("@codlistino", _codiceListino, SqlDbType.NChar, 16)
            ' False asks the procedure for codes that match without being equal, so a partial code
            ' still returns candidates.
            pars(2) = GestioneDB.GetPar__IN("@codiceEsatto", False, SqlDbType.Bit, 0)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_GET_ARTICOLO_FOR_SCONTRINO_FOR_EDICOLA", pars, articoli)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        ' Runs even after a query error has been reported, so the list is rebuilt from whatever
        ' rows the table holds at that point.
        CaricaArticoli(articoli)
    End Sub

    ''' <summary>One line per article: code, description and price (columns CODARTICOLO, DESCRIZIONE, EURO).</summary>
    Public Sub CaricaArticoli(ByVal articoli As DataTable)
        _lstArticoli.Items.Clear()
        _codici.Clear()
        For Each riga As DataRow In articoli.Rows
            Dim codice As String = CStr(riga("CODARTICOLO")).Trim
            ' The price is optional: a missing EURO column or a null value gives "", otherwise it
            ' is formatted with two decimals, so 1.5 becomes "1.50".
            Dim euro As String = IIf(articoli.Columns.Contains("EURO") AndAlso Not IsDBNull(riga("EURO")), Format(riga("EURO"), "0.00"), "")
            _codici.Add(codice)
            ' The code is padded to 17 characters to line up the descriptions; "ABC" gets 14
            ' trailing spaces, and a longer code is not cut.
            _lstArticoli.Items.Add(codice.PadRight(17) & CStr(riga("DESCRIZIONE")).Trim & "  " & euro)
        Next
        ' Preselecting the first row lets a single confirm take it; an empty result leaves
        ' SelectedIndex at -1.
        If _lstArticoli.Items.Count > 0 Then _lstArticoli.SelectedIndex = 0
    End Sub
#End Region

#Region "EVENTI"
    Private Sub _btnCerca_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnCerca.Click
        Cerca()
    End Sub

    ''' <summary>
    ''' A double click on a row confirms it the same way as the button.
    ''' </summary>
    Private Sub _btnConferma_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnConferma.Click, _lstArticoli.DoubleClick
        Try
            ' With no row selected nothing happens and the form stays open.
            If _lstArticoli.SelectedIndex < 0 Then Exit Sub
            _codiceArticolo = _codici(_lstArticoli.SelectedIndex)
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            If Not IsNothing(_CLSrescaleForm) Then _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Closing here leaves CodiceArticolo empty, which the caller reads as no article chosen.
    ''' </summary>
    Private Sub _btnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnAnnulla.Click
        Me.Close()
    End Sub
#End Region

End Class
