' Holds the state of a Windows Forms form: its designer component container, links to an MDI
' container and a calling form, order, customer and document data, a report viewer and linked
' child forms. It also declares an event for requesting a product record, and Dispose releases the
' components before the base form cleans up.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO.Ports
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, and only if the designer
            ' container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base form is disposed even when disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private _CLSrescaleForm As RidimensionamentoForm

    Private Const NOMEFORM As String = "A187_MultiAzOrdiniRicevuti"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form
    Private _chiamante As Form

    Private _inizializzazioneIncorso As Boolean
    Private _codici As String()
    Private _codiciOrdiniSelezionati() As String

    Dim _codiceOrdine As String
    Dim _codCliente As String
    Dim _clienteCorrente As _Strutture.Cliente
    Dim _iCount As Integer
    Dim _frmViewer As ReportViewer
    Dim _path As String
    Dim _TABELLA As DataTable
    Dim _numOrdine As Integer
    Dim _codCausale As String
    Dim _Esercente As Esercente
    Dim _DatiRiepilogoDoc As DataTable
    Dim _DatiGeneraliDoc As _Strutture.ADE_EDocumentoDatiGenerali
    Dim _PathPdf As String
    Private _qta As Decimal

    Dim penultimaRigaModificata As DataGridViewCell

    Dim sAccorpaordini As A188_MultiAzAccorpaOrdiniRicevuti
    Dim sUnisciProdttiInevasiOrdini As A190_MultiAzUnisciOrdiniNonEvasi
    ''' <summary>
    ''' WithEvents lets this class's Handles clauses bind to the form's events whenever the field is
    ''' assigned.
    ''' </summary>
    Friend WithEvents _form_lottiScadenze As A204_LottiScadenze


    Public Event richiestaAperturaRemotaAnagraficaProdotto As richiestaAperturaRemotaAnagraficaProdottoEventHandler


    Dim _listaCausali() As String

    Private _lastBtnSelected As Button
End Class
