' Declares the controls and working fields of a Windows Forms window, with Crystal Reports and two
' Retail report and export namespaces imported. Most controls sit in a filter group, where each
' option is a radio button paired with a browse button and a text box. A period group, extra
' report radio buttons, option checkboxes and an archive-type combo box follow. The class also
' keeps an ADO.NET data set, adapter and connection, a report viewer, and the code and description
' found by a direct lookup. Dispose frees the designer component container before the base form
' releases itself.
Imports Retail.StampaReportLibSQLite
Imports Retail.ExportImportStat
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared Friend WithEvents, so event handlers written with Handles clauses
    ''' stay attached even if a field is assigned a new control instance.
    ''' </summary>
    Friend WithEvents _lblOutOperazione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnEsegui As System.Windows.Forms.Button
    ''' <summary>
    ''' Inside this group most filters follow one naming pattern: _rb for the radio button, _bn for
    ''' the button and _txt for the text box, as in _rbReparti, _bnReparti and _txtReparti. A change
    ''' to one filter usually means touching all three.
    ''' </summary>
    Friend WithEvents _gbFiltri As System.Windows.Forms.GroupBox
    Friend WithEvents _rbTipoCliente As System.Windows.Forms.RadioButton
    Friend WithEvents _bnTipoCliente As System.Windows.Forms.Button
    Friend WithEvents _txtTipoCliente As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This radio button has no matching button or text box, unlike the filter options around it.
    ''' </summary>
    Friend WithEvents _rdbNessunaSuddivisione As System.Windows.Forms.RadioButton
    Friend WithEvents _rbAliquoteIva As System.Windows.Forms.RadioButton
    Friend WithEvents _bnAliquoteIva As System.Windows.Forms.Button
    Friend WithEvents _txtAliquoteIva As System.Windows.Forms.TextBox
    Friend WithEvents _rbReparti As System.Windows.Forms.RadioButton
    Friend WithEvents _bnReparti As System.Windows.Forms.Button
    Friend WithEvents _txtReparti As System.Windows.Forms.TextBox
    Friend WithEvents _rbOperatore As System.Windows.Forms.RadioButton
    Friend WithEvents _bnOperatore As System.Windows.Forms.Button
    Friend WithEvents _txtOperatore As System.Windows.Forms.TextBox
    Friend WithEvents _rbFornitore As System.Windows.Forms.RadioButton
    Friend WithEvents _bnFornitore As System.Windows.Forms.Button
    Friend WithEvents _txtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _rbCliente As System.Windows.Forms.RadioButton
    Friend WithEvents _bnCliente As System.Windows.Forms.Button
    Friend WithEvents _txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents _rbTurno As System.Windows.Forms.RadioButton
    Friend WithEvents _bnTurno As System.Windows.Forms.Button
    Friend WithEvents _txtTurno As System.Windows.Forms.TextBox
    Friend WithEvents _rbPostazione As System.Windows.Forms.RadioButton
    Friend WithEvents _bnPostazione As System.Windows.Forms.Button
    Friend WithEvents _txtPostazione As System.Windows.Forms.TextBox
    Friend WithEvents _rbScontrini As System.Windows.Forms.RadioButton
    Friend WithEvents _bnScontrini As System.Windows.Forms.Button
    Friend WithEvents _txtScontrini As System.Windows.Forms.TextBox
    Friend WithEvents _rbCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents _bnCategoria As System.Windows.Forms.Button
    Friend WithEvents _txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents _rbGruppo As System.Windows.Forms.RadioButton
    Friend WithEvents _bnGruppo As System.Windows.Forms.Button
    Friend WithEvents _txtGruppo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Here the text box is declared before its radio button and button, so the fields are not in
    ''' strict triad order. The naming pattern still links them.
    ''' </summary>
    Friend WithEvents _txtProdotti As System.Windows.Forms.TextBox
    Friend WithEvents _rbProdotti As System.Windows.Forms.RadioButton
    Friend WithEvents _rbSettore As System.Windows.Forms.RadioButton
    Friend WithEvents _bnProdotti As System.Windows.Forms.Button
    Friend WithEvents _bnSettore As System.Windows.Forms.Button
    Friend WithEvents _txtSettore As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The period group holds labels for the end hour and minute boxes declared right below it.
    ''' </summary>
    Friend WithEvents _gbPeriodo As System.Windows.Forms.GroupBox
    Friend WithEvents _lblBoxMinFi As System.Windows.Forms.Label
    Friend WithEvents _lblBoxOraFi As System.Windows.Forms.Label
    ''' <summary>
    ''' From here the radio buttons and checkboxes have no text box partners. They are standalone
    ''' choices and flags.
    ''' </summary>
    Friend WithEvents _rb_asporto As System.Windows.Forms.RadioButton
    Friend WithEvents _chkMaxVenduto As System.Windows.Forms.CheckBox
    Friend WithEvents _rb_quadraturaCassa As System.Windows.Forms.RadioButton
    Friend WithEvents _chk_noVincite As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_noResi As System.Windows.Forms.CheckBox
    Friend WithEvents _rb_vendGiac As System.Windows.Forms.RadioButton
    Friend WithEvents _chk_GiacenzeSoloPezzi As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_VenditeSoloPezzi As System.Windows.Forms.CheckBox
    Friend WithEvents _rb_BP As System.Windows.Forms.RadioButton
    Friend WithEvents _rbVenditeXfascia As System.Windows.Forms.RadioButton
    Friend WithEvents _chk_precisioneMov As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_MaxQtaVenduta As System.Windows.Forms.CheckBox
    Friend WithEvents _rb_mag_PosNeg As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_riepilogoCassa As System.Windows.Forms.RadioButton
    Friend WithEvents _rbScontiMAG As System.Windows.Forms.RadioButton
    Friend WithEvents _rbNonMovimentati As System.Windows.Forms.RadioButton
    Friend WithEvents _rbAccessi As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_mag_neg As System.Windows.Forms.RadioButton
    Friend WithEvents _chk_scMagDettagliata As System.Windows.Forms.CheckBox
    Friend WithEvents _rbVenditeWithAgio As System.Windows.Forms.RadioButton
    Friend WithEvents _chk_escludiGenerico As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOrdiniEstSoloTotali As System.Windows.Forms.CheckBox
    Friend WithEvents _rbOrdiniInterni As System.Windows.Forms.RadioButton
    Friend WithEvents _lblAzienda As System.Windows.Forms.Label
    Friend WithEvents _chkDividiGiacenze As System.Windows.Forms.CheckBox
    Friend WithEvents _rbSpostamentiMerce As System.Windows.Forms.RadioButton
    Friend WithEvents _rbCassetti As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A plain combo box and its generic label, Label1, which keeps the designer's default name.
    ''' </summary>
    Friend WithEvents _cmbTipoArchivio As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _rbPagamenti As System.Windows.Forms.RadioButton
    Friend WithEvents _bnPagamenti As System.Windows.Forms.Button
    Friend WithEvents _txtPagamenti As System.Windows.Forms.TextBox
    Friend WithEvents _chkMaggioreDi As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This field uses the project's own textBoxCustomPlus type rather than a standard TextBox, so
    ''' its behaviour comes from that class.
    ''' </summary>
    Friend WithEvents _txtScontrinoFiltroValore As Retail.textBoxCustomPlus

    ' Oggetti lavoro
    Private _CLSrescaleForm As RidimensionamentoForm

    ''' <summary>
    ''' Class-level Const values are fixed at compile time and shared by every instance of the form.
    ''' </summary>
    Const NOMEFORM As String = "A091_StampeStatistiche"       ' Nome del form
    Const MSGPREFX As String = "0064"
    ''' <summary>
    ''' These two Form references are kept apart from the control fields; nothing in this part of
    ''' the class sets them.
    ''' </summary>
    Private _contenitoreMDI As Form
    Private _chiamante As Form

    ''' <summary>
    ''' A SqlDataAdapter moves rows between a SqlConnection and the tables of a DataSet. These three
    ''' fields are the ADO.NET pieces for that path.
    ''' </summary>
    Private _ds As DataSet              'Tavole
    Private _da As SqlClient.SqlDataAdapter     'Dataadapter x le query
    Private _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' The viewer is held as a field, so it can outlive the method that creates it.
    ''' </summary>
    Private frmViewer As ReportViewer

    ''' <summary>
    ''' Code and description are stored as a pair and should be updated together.
    ''' </summary>
    Private _codiceTrovato As String                            ' Per la selDiretta
    Private _descrizioneTrovata As String                       ' Per la selDiretta

    ''' <summary>
    ''' This integer is plain state; no code in this part of the class reads or writes it.
    ''' </summary>
    Private _tipoStatistica As Integer

    ' Variabili per conservare i codici validi inseriti dall'operatore.
    ' Non inizializzo a vuoto perchè altrimenti va ad annullare la selezione fatta in Classico/Rapido

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is Nothing when the designer added no components. When
        ' disposing is False the call comes from finalization, and managed objects must not be
        ' touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own handle and child controls are
        ' released even when components was Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
