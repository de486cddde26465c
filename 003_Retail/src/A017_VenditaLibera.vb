''' <summary>
''' Sale by value on the main form: the cashier picks the article (the generalised search in
''' VenditaLiberaReparti mode hands it back through articoloRicercato), types the price on the keypad
''' and confirms with OK. The sale goes to the receipt through richiestaVendita and the panel
''' closes; the keypad types into the price box, or into the quantity box once that has been
''' touched.
''' </summary>
Public Class A017_VenditaLibera

#Region "DICHIARAZIONI"
    Private _articoloRicercato As String = ""
    Private _modalitaProgrammazione As Boolean = False
#End Region

    Public Event richiestaVendita(ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal codiceArticolo As String, ByVal chiudi As Boolean)
    Public Event restituisciFocus()

    Public Sub New()
        InitializeComponent()
        _tastierino.Valore = _txtPrezzo
    End Sub

#Region "PROPRIETA'"
    ''' <summary>Article code set by Z010_RicercaGeneralizzata.</summary>
    Public Property articoloRicercato() As String
        Get
            Return _articoloRicercato
        End Get
        Set(ByVal value As String)
            _articoloRicercato = If(value, "").Trim
            _lblArticolo.Text = _articoloRicercato
        End Set
    End Property

    Public Property modalitaProgrammazione() As Boolean
        Get
            Return _modalitaProgrammazione
        End Get
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
        End Set
    End Property
#End Region

#Region "METODI"
    ''' <summary>
    ''' Checks a sale: an article must be chosen, the price a number above zero and the quantity a
    ''' number other than zero (comma or point as decimal separator). Returns the message to show,
    ''' or "" with prezzo and quantita filled.
    ''' </summary>
    Public Shared Function ControllaVendita(ByVal articolo As String, ByVal testoPrezzo As String, ByVal testoQuantita As String, ByRef prezzo As Decimal, ByRef quantita As Decimal) As String
        If If(articolo, "").Trim = "" Then Return "Selezionare l'articolo da vendere"
        If Not Decimal.TryParse(If(testoPrezzo, "").Replace(".", ","), Globalization.NumberStyles.Number, Globalization.CultureInfo.GetCultureInfo("it-IT"), prezzo) OrElse prezzo <= 0 Then Return "Prezzo non valido"
        If If(testoQuantita, "").Trim = "" Then testoQuantita = "1"
        If Not Decimal.TryParse(testoQuantita.Replace(".", ","), Globalization.NumberStyles.Number, Globalization.CultureInfo.GetCultureInfo("it-IT"), quantita) OrElse quantita = 0 Then Return "Quantità non valida"
        Return ""
    End Function
#End Region

#Region "EVENTI"
    Private Sub _btnArticolo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnArticolo.Click
        Try
            Dim ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", _Enumerazioni.ValueCallerToReturned.Articolo, _Enumerazioni.ModalityQuery.VenditaLiberaReparti, "")
            ricerca.ShowDialog(Me.ParentForm)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CampoSelezionato(ByVal sender As Object, ByVal e As EventArgs) Handles _txtPrezzo.Enter, _txtQuantita.Enter
        _tastierino.Valore = CType(sender, TextBox)
    End Sub

    Private Sub _tastierino_tastoOkPressed() Handles _tastierino.tastoOkPressed
        Try
            Dim prezzo As Decimal = 0
            Dim quantita As Decimal = 1
            Dim messaggio As String = ControllaVendita(_articoloRicercato, _txtPrezzo.Text, _txtQuantita.Text, prezzo, quantita)
            If messaggio <> "" Then
                Msg.Info(messaggio, True, 0)
                Exit Sub
            End If
            _txtPrezzo.Text = ""
            _txtQuantita.Text = "1"
            _tastierino.Valore = _txtPrezzo
            RaiseEvent richiestaVendita(prezzo, quantita, _articoloRicercato, True)
            RaiseEvent restituisciFocus()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnChiudi.Click
        Try
            Me.Visible = False
            RaiseEvent restituisciFocus()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
