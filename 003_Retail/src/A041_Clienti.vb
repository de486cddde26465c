' Declares the state of the A041_Clienti form: WithEvents controls, an ADO.NET connection, adapter
' and dataset, customer and Fidelity working values, two municipality tables and the search mode
' used with X010_RicercaGeneralizzata.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those bindings to it.
    ''' </summary>
    Friend WithEvents _chkSTAORG As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _chkRAPFIS As System.Windows.Forms.CheckBox
    Friend WithEvents _RAPFIS_cbePaeseAssegnante As Retail.V040_CTRL_ComboBoxErs
    Friend WithEvents _NEWADD_cbePaeseAssegnante As Retail.V040_CTRL_ComboBoxErs
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _cmbCostoFatturazione As System.Windows.Forms.ComboBox
    Friend WithEvents _btnRimuoviCostoFatturazione As System.Windows.Forms.Button
    Friend WithEvents _chkAssociazione As System.Windows.Forms.CheckBox

#Region "Object Declaration: Classi esterne, Form , Var, Const, Enum"

    Private _CLSrescaleForm As RidimensionamentoForm
    Private Const NOMEFORM As String = "A041_Clienti"

    Private Const MSGPREFX As String = "0015"

    '*************************
    ' Form che contine questo
    Private _contenitoreMDI As System.Windows.Forms.Form
    '*************************
    'mostra il form chimante 
    Private _chiamante As System.Windows.Forms.Form
    '*********************************
    ' Variabili per lo spostamento del form nel MDI
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' Kept as fields so the same dataset, adapter and connection persist between calls of the
    ''' form's methods.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    Private _iCount As Integer
    Private _iCountFidelity As Integer
    Private _codCliente As String
    Private _artCliente As _Strutture.Cliente

    Private _modeCaricaTastierinoFidelity As Boolean
    ''' <summary>
    ''' These arrays stay Nothing until assigned, so code must allow for that before indexing them
    ''' or reading Length.
    ''' </summary>
    Private _codiciTipologieFidelity As String()
    Private _codiciUnitaFidelity As String()
    Private _matriceZFidelity As _Strutture.Fidelity()
    Private _codFidelity As String
    Private _modalitaInserimentoCard As Boolean

    Private _indexElementOnUpdate As Integer
    Private _matriceFidelityToRemove As String()

    Private _valoreDopoRicarica As Decimal

    Private _IDPromozione As String
    Private _DESCPromozione As String

    ''' <summary>
    ''' Created with New in their declarations, so these tables exist before any method assigns
    ''' them.
    ''' </summary>
    Private TABELLACOMUNI_ANA As New DataTable
    Private TABELLACOMUNI_STABILE As New DataTable
    Private _codComune As String
    Private _codComune_SEDE As String
    Private _codComune_STABILE As String

    Private _ds_CategorieEscluse As DataSet

    Private _lastActiveCTRL As Control

    ''' <summary>
    ''' Events of whichever search form is assigned here reach this form's Handles methods.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    ''' <summary>
    ''' Typed as plain Integer rather than RicercaModeType, so it can hold values outside the enum.
    ''' </summary>
    Private _ricercaMODE As Integer
    ''' <summary>Entità cercate con X010 da questa scheda (il codice entità di X010).</summary>
    Private Enum RicercaModeType
        PROMOZIONI = 200
    End Enum

#End Region

End Class
