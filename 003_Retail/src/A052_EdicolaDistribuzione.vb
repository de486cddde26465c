' Holds the controls and the working fields of a Windows Forms window: three list views, text
' boxes _txtRicercaCliente and _txtRicercaProdotto with a list box and labels, grouped radio
' buttons, action buttons, a check box, a vertical scroll bar and two date pickers. Dispose frees
' the designer's component container only on an explicit dispose, then always hands off to the
' base Form. The fields at the end keep state that the form's other members share: arrays of
' ClienteInt and ProdottoInt records, the selected record of each, a working date, a
' V006_CommonKeypad with its digit buffer and flag, and two constants.
Imports System.Drawing.Printing

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

    Private _CLSrescaleForm As RidimensionamentoForm

#Region " Codice generato da Progettazione Windows Form "

    'Il metodo Dispose esegue la pulitura della lista dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so managed components are released
        ' there and not during finalization.
        If disposing Then
            ' components stays Nothing when the designer placed nothing that needs it, so the
            ' guard avoids calling Dispose on Nothing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whatever disposing is, so the base Form always gets to free its window handle and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents _grbOperazione As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' _rdbEffettuaResa and _rdbRiapriBolla have their own field pair, apart from the three radio
    ''' buttons declared further down.
    ''' </summary>
    Friend WithEvents _rdbEffettuaResa As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbRiapriBolla As System.Windows.Forms.RadioButton
    Friend WithEvents _btnEffettuaResa As System.Windows.Forms.Button
    Friend WithEvents _btnModificaDistribuzione As System.Windows.Forms.Button
    Friend WithEvents _btnInserisciDistribuzione As System.Windows.Forms.Button
    Friend WithEvents _btnAggiungi As System.Windows.Forms.Button
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
    Friend WithEvents _vsbProdotti As System.Windows.Forms.VScrollBar
    ''' <summary>
    ''' _lsvProdotti and _vsbProdotti are declared side by side, but nothing shown here ties the
    ''' scroll bar to the list view.
    ''' </summary>
    Friend WithEvents _lsvProdotti As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _rdbSottotitolo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbTitolo As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbBarcode As System.Windows.Forms.RadioButton
    Friend WithEvents _lblDenominazioneProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceProdotto As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _txtRicercaProdotto As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazioneCliente As System.Windows.Forms.Label
    Friend WithEvents _txtRicercaCliente As System.Windows.Forms.TextBox
    Friend WithEvents _lstRicercaCliente As System.Windows.Forms.ListBox
    Friend WithEvents _lblCodiceCliente As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' _lsvDistribuzione owns the largest set of ColumnHeader fields here, and the column numbering
    ''' in these declarations is not in order.
    ''' </summary>
    Friend WithEvents _lsvDistribuzione As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lsvDistribuzioniCliente As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnResiDelGiorno As System.Windows.Forms.Button
    Friend WithEvents _chkRicercaNelleEvasioni As System.Windows.Forms.CheckBox
    Friend WithEvents _bn_fornito_reso As System.Windows.Forms.Button
    Friend WithEvents _dtp_da As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_a As System.Windows.Forms.DateTimePicker
#End Region

    ''' <summary>
    ''' The text equals the class name, so it must be edited by hand if the class is renamed.
    ''' </summary>
    Const NOMEFORM As String = "A052_EdicolaDistribuzione"   'PER VISUALIZZARE IL MESSAGGIO di errore
    Const MSGPREFX As String = "0024"

#Region " Variabili_locali "

    'Form contenitore
    Private _contenitoreMDI As Form 'Nome del Form contenitore

    'Form chiamante
    Dim _chiamante As System.Windows.Forms.Form        ' USATO PER SAPERE SE VENGO DALLA FORM CONDIZIONIVENDITA

    'Offset effettivo quando si modifica la dimensione o la posizione del form

    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Decimal keeps each digit typed on _tastNum exactly, and it starts at zero until the first
    ''' key is pressed.
    ''' </summary>
    Dim _bufferTastierino As Decimal              ' USATO PER IL TEMPORANEO MEMORIZZATORE DI CIFRE DEL TASTIERINO NUMERICO
    ''' <summary>
    ''' Boolean fields start as False, so until code sets this flag, keypad digits are appended to
    ''' the buffer.
    ''' </summary>
    Dim _bufferAnnulloTastierino As Boolean       ' USATO PER SAPERE SE I CARATTERI DEL tastierino vanno ACCODATI O DEVONO SOSTITUIRE QUELLI PRECEDENTI
    ''' <summary>
    ''' The array is Nothing until a search assigns it, so its Length or UBound must not be read
    ''' before then.
    ''' </summary>
    Dim _matriceClienti() As ClienteInt           ' CONTIENE LA LISTA DEI CLIENTI TROVATI CON LA RICERCA
    Dim _clienteSelezionato As ClienteInt         ' CONTIENE IL RECORD DEL CLIENTE SELEZIONATO

    ''' <summary>
    ''' A Date field holds the type's minimum value until it is assigned, so that value means no
    ''' working date has been set yet.
    ''' </summary>
    Dim _dataEvasioneCorrente As Date             ' USATO PER AVERE A DISPOSIZIONE LA DATA EVASIONE SU CUI STO LAVORANDO

    ''' <summary>
    ''' Like _matriceClienti, this array is Nothing before the first product search fills it.
    ''' </summary>
    Dim _matriceProdotti() As ProdottoInt         ' CONTIENE LA LISTA DEI PRODOTTI CHE RISPONDONO AI CRITERI DI RICERCA
    Dim _prodottoSelezionato As ProdottoInt       ' CONTIENE IL RECORD DEL PRODOTTO SELEZIONATO

    ''' <summary>
    ''' Kept apart from _matriceProdotti, so filling one of these arrays does not touch the search
    ''' results; like the others, both start as Nothing.
    ''' </summary>
    Dim _matriceProdottiDistribuzioneCorrente() As ProdottoInt
    Dim _matriceProdottiRESIOGGI() As ProdottoInt

#End Region

End Class
