Imports System.ComponentModel
Imports Retail.DBUtilityZeus
Imports System.Xml
Imports System.Web.UI
Imports System.Web.UI.WebControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call. On the finalizer path, where
        ' disposing is False, other managed objects may already be finalized and must not be
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths so the base form still releases its window handle and its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private _CLSrescaleForm As RidimensionamentoForm

    Const NOMEFORM As String = "A131_FatturaDifferita"
    Const MSGPREFX As String = "0027"


    Private _contenitoreMDI As Form

    ' il Chiamante!
    Private _chiamante As Object

    ' Variabili per gestione form MDI

    Private _conn As SqlClient.SqlConnection

    Private _Cliente As _Strutture.Cliente


    Private _docPerRicerca As _Strutture.DocumentoForRicerca



    Private _frmViewer As ReportViewer

    'usata per ordinare i documenti
    'usata per ordinare i documenti

    'contiene il numero riga del cliente da fare


    ''' <summary>
    ''' evento per richiamare scheda TORE
    ''' </summary>
    Public Event richiestaAperturaRemotaDocumentiscaA135 As richiestaAperturaRemotaDocumentiscaA135EventHandler



    Private _ADE_percorsiFile As Dictionary(Of String, String)


    'autoincremet per db fatture elettroniche

    'conterrà l'xml completo da inviare

    'dati contenenbti le info sull'ordine di acquisto
    Private _datiOrdineAcquisto As Dictionary(Of String, String)

    'dattto completo dell'esercente
    Private _Esercente As Esercente


    'TABELLA 1 PER DATI DA INVIARE
    'X.1 Dettaglio linee documento
    Private _DatiRiepilogoDoc As DataTable
    'X.2 DATI LINEE DOCUMENTO
    Private _DatiLineeDoc As DataTable
    'X.3 DATI GENERALI DEL DOCUMENTO DA CARICARE
    Private _DatiGeneraliDoc As _Strutture.ADE_EDocumentoDatiGenerali
    'X.3 DATI Pagamento DEL DOCUMENTO DA CARICARE
    Private _DatiPagamentoDoc As _Strutture.ADE_EDocumentoDatiPagamento

End Class
