Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A191_New_Ordini_Operazioni
	Inherits System.Windows.Forms.Form

	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Try/Finally makes sure the base Form is still disposed, and its window handle
		' released, even if disposing the component container throws.
		Try
			' disposing is False when this runs from the finalizer, and then other managed objects
			' may already be finalized, so the container is touched only on an explicit Dispose.
			' components stays Nothing when the designer created no non-control components.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Runs last, so the base class releases child controls and the handle only after the
			' container is gone.
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer

	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents _cmb_ImportExport As System.Windows.Forms.ComboBox
	Friend WithEvents _dgv_import As System.Windows.Forms.DataGridView
	Friend WithEvents _dgv_export As System.Windows.Forms.DataGridView
	Friend WithEvents _bn_elimina As System.Windows.Forms.Button
	Friend WithEvents _chk_DisabilitaRicInsProdottiNEW As System.Windows.Forms.CheckBox
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
	Friend WithEvents _bn_AddImpoGenerazioneForOnlyOne As System.Windows.Forms.Button
	Friend WithEvents _bn_AddImpoGenerazioneForAll As System.Windows.Forms.Button
	Friend WithEvents _cmbFornitoreXgenerazione As System.Windows.Forms.ComboBox
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents _dgv_ListaCategorie As System.Windows.Forms.DataGridView
	Friend WithEvents _dgvListaPostazioni As System.Windows.Forms.DataGridView
	Friend WithEvents _txtPLUS_prezzoAcqNetto As Retail.textBoxCustomPlus
	Friend WithEvents _txtPLUS_scontoPerc As Retail.textBoxCustomPlus
	Friend WithEvents _txtPLUS_scontoValore As Retail.textBoxCustomPlus
	Friend WithEvents _chk_prezzoAcqNetto As System.Windows.Forms.CheckBox
	Friend WithEvents _chk_scontoPerc As System.Windows.Forms.CheckBox
	Friend WithEvents _chk_scontoValore As System.Windows.Forms.CheckBox
	Friend WithEvents _txtPLUS_MultiFornitori As Retail.textBoxCustomPlus
	Friend WithEvents _chk_Multifornitori As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents _chkSelezionaConfByEanSingolo As System.Windows.Forms.CheckBox
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents _cmb_OrdinamentoGriglia As System.Windows.Forms.ComboBox
	Friend WithEvents Label37 As System.Windows.Forms.Label
	Friend WithEvents _chkTipoOrdinamento As System.Windows.Forms.CheckBox
	Friend WithEvents Label38 As System.Windows.Forms.Label
	Friend WithEvents _chkRIGOVENDITA As System.Windows.Forms.CheckBox
	Friend WithEvents _txtPLUS_posRIGOVENDITA As Retail.textBoxCustomPlus

#Region "VARIABILI FORM"
	'=========  1 - CLS RIDIMENSIONAMENTO E FORM, SETTARE SE SERVONO
	Private _CLSrescaleForm As RidimensionamentoForm
	'=========

	'	2 - COSTANTE NOME FORM, QUESTO DEVE RISECRE AD INDIVIDUARE IL FORM ALL'INTERNO DEL TAGLIANDO
	Private Const NOMEFORM As String = "A191_New_Ordini_Operazioni"
	Private Const MSGPREFX As String = "XXXX"

	'	UTILI PER GESTIONE "FUNZIONI DEL MASTER PER VELOCIZZARE".
	Private _contenitoreMDI As Windows.Forms.Form
	''' <summary>
	''' Form references are Nothing until assigned, so any code that reads them earlier must allow
	''' for Nothing.
	''' </summary>
	Private _chiamante As Windows.Forms.Form
	'	VARIABILI X SCALETTARE TUTTA LA PRESENTE FINESTRE IN BASE ALLA RISOLUZIONE


	'DEFINIZIONE VARIABILI SU PROGRAMMA
	''' <summary>
	''' The arrays are Nothing until assigned, so Length or For Each on them throws
	''' NullReferenceException. An empty array is not the same as an unassigned one.
	''' </summary>
	Private _listaFornitori() As String
	Private _listeTabacchi() As String
	Private _listePulsanti() As String

#End Region
End Class
