<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _txt_note As System.Windows.Forms.TextBox
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRegistra As System.Windows.Forms.Button
    Friend WithEvents _cmbDenVettori As System.Windows.Forms.ComboBox
    Friend WithEvents _txtTariffaVettore As System.Windows.Forms.TextBox
    Friend WithEvents _lblTariffaVettore As System.Windows.Forms.Label
    Friend WithEvents _txtCodVettore As System.Windows.Forms.TextBox
    Friend WithEvents _txtIBan As System.Windows.Forms.TextBox
    Friend WithEvents _lblIban As System.Windows.Forms.Label
    Friend WithEvents _cmbDenPagamento As System.Windows.Forms.ComboBox
    Friend WithEvents _lblBanca As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazionePagamento As System.Windows.Forms.Label
    Friend WithEvents _txtCodPagamento As System.Windows.Forms.TextBox
    Friend WithEvents _txtComune As System.Windows.Forms.TextBox
    Friend WithEvents _txtVariazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblVariazione As System.Windows.Forms.Label
    Friend WithEvents _txtCap As System.Windows.Forms.TextBox
    Friend WithEvents _lblCap As System.Windows.Forms.Label
    Friend WithEvents _txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents _lblProvincia As System.Windows.Forms.Label
    Friend WithEvents _txtCodFiscale As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFiscale As System.Windows.Forms.Label
    Friend WithEvents _txtIva As System.Windows.Forms.TextBox
    Friend WithEvents _lblIva As System.Windows.Forms.Label
    Friend WithEvents _lblComune As System.Windows.Forms.Label
    Friend WithEvents _txtVia As System.Windows.Forms.TextBox
    Friend WithEvents _lblVia As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodCliente As System.Windows.Forms.TextBox
    Friend WithEvents _rbAttestatoVendita As System.Windows.Forms.RadioButton
    Friend WithEvents _rbFattImmediata As System.Windows.Forms.RadioButton
    Friend WithEvents _rbNonRiscosso As System.Windows.Forms.RadioButton
    Friend WithEvents _rbCarteValori As System.Windows.Forms.RadioButton
    Friend WithEvents _rbPatentino As System.Windows.Forms.RadioButton
    Friend WithEvents _rbRicevuta As System.Windows.Forms.RadioButton
    Friend WithEvents _rbFattura As System.Windows.Forms.RadioButton
    Friend WithEvents _rbDDT As System.Windows.Forms.RadioButton
    Friend WithEvents _txt_destinazione As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_destinazione As System.Windows.Forms.Label
    Friend WithEvents _lblDataDoc As System.Windows.Forms.Label
    Friend WithEvents _lblNumeroDoc As System.Windows.Forms.Label
    Friend WithEvents _rbRica42 As System.Windows.Forms.RadioButton
    Friend WithEvents _rbFattA42 As System.Windows.Forms.RadioButton
    Friend WithEvents _txtBanca As System.Windows.Forms.TextBox
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _panPagamento As System.Windows.Forms.Panel
    Friend WithEvents _panPagamentoTITLE As System.Windows.Forms.Label
    Friend WithEvents _panDocumento As System.Windows.Forms.Panel
    Friend WithEvents _panDocumentoTITLE As System.Windows.Forms.Label
    Friend WithEvents _panVettore As System.Windows.Forms.Panel
    Friend WithEvents _panVettoreTITLE As System.Windows.Forms.Label
    Friend WithEvents _panClienti As System.Windows.Forms.Panel
    Friend WithEvents _panClientiTITLE As System.Windows.Forms.Label
    Friend WithEvents _panNote As System.Windows.Forms.Panel
    Friend WithEvents _panNoteTITLE As System.Windows.Forms.Label
    Friend WithEvents _cmbCausali As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCausale As System.Windows.Forms.Label
    Friend WithEvents _dtp_DataDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents _rbDocInt As System.Windows.Forms.RadioButton
    Friend WithEvents _rbAttestatoVenditaImmediato As System.Windows.Forms.RadioButton
    Friend WithEvents _cmbListaEsercenti As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbListaEsigibilitaIVA As System.Windows.Forms.ComboBox
    Friend WithEvents _txtCodiceDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents _txtPEC As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodiceDestinatario As System.Windows.Forms.Label
    Friend WithEvents _lblPEC As System.Windows.Forms.Label
    Friend WithEvents _lblCIG As System.Windows.Forms.Label
    Friend WithEvents _lblCUP As System.Windows.Forms.Label
    Friend WithEvents _txtCIG As System.Windows.Forms.TextBox
    Friend WithEvents _txtCUP As System.Windows.Forms.TextBox
    Friend WithEvents _txtIdOrdAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblIdAcq As System.Windows.Forms.Label
    Friend WithEvents _rbFatturaACCONTO As System.Windows.Forms.RadioButton
    Friend WithEvents _txtSezionale As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _txtNumeroDoc As System.Windows.Forms.TextBox
    Friend WithEvents _Lbl_DataScadenzaPagamento As System.Windows.Forms.Label
    Friend WithEvents _chkAbilitaDataScadenza As System.Windows.Forms.CheckBox
    Friend WithEvents _dtp_DataScadenzaPagamento As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblAliquota As System.Windows.Forms.Label
    Friend WithEvents _cmbAliquota As System.Windows.Forms.ComboBox

    '-----------------------------------------------------
    ' Dichiarazioni
    '
    '=================================
    ' Grafica.
    ' Module level variable to hold a reference to the RescaleForm class.
    Private _CLSrescaleForm As RidimensionamentoForm
    ' Costanti.
    Private Const NOMEFORM As String = "A130_Documentistica"
    Private Const MSGPREFX As String = "0023" 'Prefisso specifico della Form.
    '=================================
    ' Variabili.
    Private _contenitoreMDI As Form

    Private _chiamante As Object

    ' Declare private variables to store current X & Y.
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal
    Private PATH_DDT_EMESSI As String
    Private PATH_FATTURE_EMESSE As String
    Private PATH_RICEVUTE_EMESSE As String
    Private PATH_VENDITE_CARTE_VALORI As String
    Private PATH_U88_PAT As String
    Private PATH_FATTURE_DIFFERITE_SEMPLIFICATE As String
    Private PATH_FATTURE_DIFFERITE_DETTAGLIATE As String
    Private PATH_ATTESTATI_EMESSI_DETTAGLIATI As String
    Private PATH_ATTESTATI_EMESSI_SEMPLIFICATI As String

    Private _formCaller As System.Windows.Forms.Form
    Private _documentType As _Enumerazioni.ValueDocumentType
    Private _codCliente As String
    Private _clienteCorrente As _Strutture.Cliente
    Private _vettoreCorrente As _Strutture.Vettore
    Private _conn As SqlClient.SqlConnection
    Private _isBeenMakeDocument As Boolean ' Serve per capire se la Documentistica e' stata gia' lanciata.
    Private _iCount As Integer
    Private _codDocumento As String

    Private _contoAttivo As Long
    Private _totaleNonScontato As Decimal
    Private _variazionePrec As Decimal
    Private _variazioneClienteGiaApplicata As Boolean
    Private _variazione As Decimal
    Private _frmViewer As ReportViewer

    Private _abbuonoAnticipo As Decimal
    Private _structFattImm As _Strutture.DatiReportFATTURE_EMESSE
    Private _modalitaInserimento As Boolean 'Serve per mostrare la data del documento per l`emissione della singola fattura
    Public _NoContante_2015 As Boolean
    Private _structTotali As _Strutture.RiepilogoTotali
    Private _tabellaAliquote As DataTable
    ' Serve per il calcolo delle aliquote.
    Private _totaleImponibile As Decimal
    Private _totaleIva As Decimal
    Private _totaleMerce As Decimal ' Compresa IVA
    Private _totaleVariazione As Decimal

    Private _rb_Attivo As Short
    '''''''''''''''''''''''''''''''''''''
    ' Corrisponde al codice del pagamento usato dall'impegno
    '''''''''''''''''''''''''''''''''''''
    Private _PLAYAcodImpegno As String
    Private _PLAYAdocType As Byte ' serve per capire se l'utente ha generato un DDT o una Ricevuta dall impegno
    '''''''''''''''''''''''''''''''''''''''''''''
    Private _visualizzaReportDaRemoto As Boolean ' Variabile inserita x risolvere una funzionalit? remota della stampa della documentistica
    ''''''''''''''''''''''''''''''''''''''''''''''''

    Private _listaCausali() As String
    Private _codCausale As String
    Private _openFromOrdini As Boolean
    Private _codOrdine As String

    Private _ADE_idDBInfoFile As String

    Private _PathPdf As String ' Serve per salvare il path dove posiziona il pdf della fattura elettronica ed uso poi il path per inviarlo via mail

    ' 09 06 2017 Dichiaro la classe Esercente
    Private _Esercente As Esercente

    ' Documento
    Private _DatiRiepilogoDoc As DataTable
    Private _DatiLineeDoc As DataTable
    Private _DatiGeneraliDoc As _Strutture.ADE_EDocumentoDatiGenerali
    Private _DatiPagamentoDoc As _Strutture.ADE_EDocumentoDatiPagamento
    Private _datiOrdineAcquisto As Dictionary(Of String, String)

    Private _DatiFtCollegate As DataTable

    Private _docWithCashMachine As DocumentiWithCashMachines
End Class
